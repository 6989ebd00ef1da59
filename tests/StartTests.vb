' Tests for start, licence, help.
Imports Microsoft.Win32

Public Class StartTests
    <Fact> Public Sub LoadLeavesOnlyTheStartControlsEnabled()
        Dim w = Start()
        Dim tops = w.Controls().OfType(Of RibbonGroup)().SelectMany(Function(g) g.Items).Concat({"rbSetup", "rbReg", "rbAbout", "rbTAD", "gryDrawerMat", "mnuHelp"}.Select(AddressOf w.Control))
        Assert.Equal({"gryDrawerMat", "mnuHelp", "rbStartAddin", "rbTAD", "rbThesesCheck", "rbThesesModify", "sbTAD"}, tops.Where(Function(c) c.Enabled).Select(Function(c) c.Name).Distinct().OrderBy(Function(n) n))
        Assert.Equal("Inserts a caption under the picture.", w.Control("rbFigCap").SuperTip)
        Assert.Equal({1, 2, 3}, {"sbTblSwitch1", "rbTblSwitch2", "rbTblSwitch3"}.Select(Function(n) CInt(w.Control(n).Tag)))
        Assert.NotNull(w.Control("sbTAD").Image)
    End Sub

    <Fact> Public Sub StartIsRefusedAndTheRibbonStaysDisabled()
        Dim w = Start()
        Dim seen = Modal(Sub() w.Click("sbTAD")).Concat(Modal(Sub() w.Click("rbStartAddin")))
        Assert.All(seen, Sub(m) Assert.Contains("not registered", m))
        Assert.Equal(2, seen.Count)
        Assert.False(w.Control("sbQuickCap").Enabled Or w.Control("rbSetup").Enabled)
        Assert.True(w.Control("rbStartAddin").Visible)
    End Sub

    <Fact> Public Sub RegisterRefusesEveryKey()
        Dim w = Started()
        Assert.Equal("This registration key is not valid.", Modal(Sub() w.Click("rbReg"), "ABCD-1234-EFGH")(1))
        Assert.Equal("Please enter a registration key.", Modal(Sub() w.Click("rbReg"), " ")(1))
    End Sub

    <Fact> Public Sub AboutTellsRegistrationAndStart()
        Dim w = Start()
        Dim about = Modal(Sub() w.Click("rbAbout")).Single()
        Assert.Contains("Not registered", about)
        Assert.Contains("not started", about)
    End Sub

    <Fact> Public Sub SetupSavesDrawerAndLabelsForTheNextStart()
        Dim w = Started()
        Assert.Contains("0 to 5", Modal(Sub() w.Click("rbSetup"), "9|Fig.|Tab.|Eq.", "Cancel")(1))
        Modal(Sub() w.Click("rbSetup"), "4|Fig.|Tab.|Eq.")
        Dim again = Started(fresh:=False)
        Assert.Equal("Setup: 4|Fig.|Tab.|Eq.", Modal(Sub() again.Click("rbSetup"), "Cancel").Single())
    End Sub

    <Fact> Public Sub GalleryItemShowsItsDrawerImage()
        Dim w = Started()
        Dim before = w.Control("sbTAD").Image
        w.Click("gryDrawerMat", 3)
        Assert.NotSame(before, w.Control("sbTAD").Image)
    End Sub

    <Fact> Public Sub TadProgramSaysWhyItCannotStart()
        Dim w = Started()
        Const key = "Software\Microsoft\Office\Word\Addins\WordAddIn_TAD"
        Registry.CurrentUser.DeleteSubKeyTree(key, False)
        Assert.Contains("not installed", Modal(Sub() w.Click("rbTAD")).Single())
        Registry.CurrentUser.CreateSubKey(key).SetValue("Manifest", "file:////tmp/tad-tests/none/addin/WordAddIn_TAD.vsto")
        Try
            Assert.EndsWith("\tmp\tad-tests\none\ThesesAssistDrawer.exe", Modal(Sub() w.Click("rbTAD")).Single())
        Finally
            Registry.CurrentUser.DeleteSubKeyTree(key, False)
        End Try
    End Sub

    <Fact> Public Sub HelpDocumentSaysWhenItIsMissing()
        Dim w = Started()
        Assert.StartsWith("The help document was not found:", Modal(Sub() w.Click("rbDoc")).Single())
    End Sub

    <Fact> Public Sub ShutdownSavesTheSettings()
        Dim w = Started()
        Modal(Sub() w.Click("grpPara"), "2.25")
        w.Close()
        Assert.Contains("ParaLineWidth=2.25", SettingsText())
    End Sub
End Class
