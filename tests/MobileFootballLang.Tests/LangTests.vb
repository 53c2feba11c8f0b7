Imports System.Reflection

''' <summary>001's job: the language screen, started as M001App.Main starts it.</summary>
Public Class LangTests

    ''' <summary>
    ''' Runs Main on a registry of its own holding pSTORED (0 for none), with pCHOOSE acting on the
    ''' language screen while it is open.
    ''' </summary>
    Private Sub RunMain(ByVal pSTORED As Integer, ByVal pCHOOSE As Action(Of frmLang))
        ' A fresh GUID-named registry path per run keeps each test's stored language from reaching
        ' the others.
        Environment.SetEnvironmentVariable("COREDLL_REGISTRY", Path.Combine(Path.GetTempPath(), "mf-registry-" & Guid.NewGuid().ToString("N")))
        If pSTORED > 0 Then Registry.SetInt(Registry.RootKey.LocalMachine, cREGfolder, "Lang", pSTORED)
        ' Built after the registry value is written, because translateClass reads the stored
        ' language when it is constructed (the last test shows id 2 only after SetInt).
        Translate = New translateClass
        Dim vSEEN As Boolean = False
        ' Main blocks in the form's message loop, so a 20 ms timer polls for the open language
        ' screen.
        Dim vTIMER As New Timer With {.Interval = 20}
        AddHandler vTIMER.Tick, Sub()
                                    Dim vFORM As frmLang = Application.OpenForms.OfType(Of frmLang).FirstOrDefault()
                                    If vFORM Is Nothing Then Exit Sub
                                    ' Stopped before acting so pCHOOSE runs only once, even though
                                    ' the form stays open while it works.
                                    vTIMER.Stop()
                                    vSEEN = True
                                    pCHOOSE(vFORM)
                                End Sub
        vTIMER.Start()
        M001App.Main()
        vTIMER.Dispose()
        ' Fails the test if the screen never opened, so the assertions after RunMain cannot pass
        ' without pCHOOSE having run.
        Assert.True(vSEEN)
    End Sub

    <Fact>
    Public Sub ChoosingALanguageStoresItAnd002StartsInIt()
        Dim vLIST() As Object = Nothing
        RunMain(0, Sub(f)
                       vLIST = f.lstLang.Items.Cast(Of Object).ToArray()
                       ' Stored ids are list index plus one, because langDesc starts with a blank
                       ' entry: index 1 is "English", stored as 2.
                       f.lstLang.SelectedIndex = 1
                       f.mnuBtn1.PerformClick()
                   End Sub)
        Assert.Equal({"Português", "English"}, vLIST)
        Assert.NotNull(gIMAGEM)
        Assert.Equal(2, Registry.GetInt(Registry.RootKey.LocalMachine, cREGfolder, "Lang"))

        ' Climbs five folders from the test output to load the built 002 executable beside this
        ' project.
        Dim vAPP As Assembly = Assembly.LoadFrom(Path.Combine(Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location), _
            "..", "..", "..", "..", "..", "002_MobileFootballEuro2008", "src", "bin", "Debug", "net48", "MobileFootballEuro2008.exe"))
        ' The shared Translate field is read by reflection, and lang is then read late-bound on
        ' the Object.
        Dim vTRANSLATE As Object = vAPP.GetType("MobileFootballEuro2008.modApp").GetField("Translate").GetValue(Nothing)
        Assert.Equal("English", vTRANSLATE.lang)
    End Sub

    <Fact>
    Public Sub TheStoredLanguageIsSelectedAndTheOtherButtonStoresNothing()
        Dim vSELECTED As Integer = -1
        RunMain(2, Sub(f)
                       vSELECTED = f.lstLang.SelectedIndex
                       f.lstLang.SelectedIndex = 0
                       f.mnuBtn2.PerformClick()
                   End Sub)
        ' A stored 2 maps back to list index 1, so English is preselected.
        Assert.Equal(1, vSELECTED)
        Assert.Equal(2, Registry.GetInt(Registry.RootKey.LocalMachine, cREGfolder, "Lang"))
    End Sub

    <Fact>
    Public Sub TheLanguagesFollowABlankEntryAndNoChoiceLoadsTheFirst()
        ' With a fresh registry and nothing stored, id stays 0 and lang stays blank.
        Environment.SetEnvironmentVariable("COREDLL_REGISTRY", Path.Combine(Path.GetTempPath(), "mf-registry-" & Guid.NewGuid().ToString("N")))
        Dim t As New translateClass
        Assert.Equal(3, t.langCount)
        Assert.Equal({"", "Português", "English"}, t.langDesc)
        Assert.Equal({"0", "", "Escolha o idioma"}, {CStr(t.id), t.lang, t.langLBLs(1)})
        Assert.StartsWith("frmMenu;Euro 2008;Menu;Notícias", t.forms(0))

        Registry.SetInt(Registry.RootKey.LocalMachine, cREGfolder, "Lang", 2)
        t = New translateClass
        Assert.Equal({"2", "English"}, {CStr(t.id), t.lang})
        Assert.StartsWith("frmMenu;Euro 2008;Menu;News", t.forms(0))
    End Sub

End Class
