Imports System.Net
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share. Each test runs on fresh copies of the shipped Data, an empty registry file
''' of its own and the stand-in server on a folder of its own; the program is started as modApp.Main
''' starts it, and forms are driven through their own handlers.
''' </summary>
Public Module Support
    Public ReadOnly Root As String = FindRoot()
    Public ReadOnly AppData As String = Path.Combine(Path.GetDirectoryName(GetType(frmMenu).Assembly.Location), "Data")
    Public RegistryFile As String
    Public SiteDir As String
    Private lSERVER As Sockets.TcpListener

    Private Declare Function dup Lib "libc" (ByVal fd As Integer) As Integer
    Private Declare Function dup2 Lib "libc" (ByVal fd As Integer, ByVal fd2 As Integer) As Integer

    Private Function FindRoot() As String
        Dim vDIR As String = Path.GetDirectoryName(GetType(Support).Assembly.Location)
        While Not Directory.Exists(Path.Combine(vDIR, "stubs"))
            vDIR = Path.GetDirectoryName(vDIR)
        End While
        Return vDIR
    End Function

    ''' <summary>
    ''' The shipped Data, a new empty registry file (unless kept, as for a next start) and the
    ''' stand-in server on a copy of its shipped folder, reached as through http_proxy.
    ''' </summary>
    Public Sub Reset(Optional ByVal pKEEPregistry As Boolean = False)
        If Not pKEEPregistry Then
            RegistryFile = Path.Combine(Path.GetTempPath(), "mf-registry-" & Guid.NewGuid().ToString("N"))
            Environment.SetEnvironmentVariable("COREDLL_REGISTRY", RegistryFile)
        End If
        For Each vFILE As String In Directory.GetFiles(AppData)
            File.Delete(vFILE)
        Next
        For Each vFILE As String In Directory.GetFiles(Path.Combine(Root, "002_MobileFootballEuro2008", "src", "Data"))
            File.Copy(vFILE, Path.Combine(AppData, Path.GetFileName(vFILE)))
        Next

        If lSERVER IsNot Nothing Then lSERVER.Stop()
        SiteDir = Path.Combine(Path.GetTempPath(), "mf-site-" & Guid.NewGuid().ToString("N"))
        Dim vWWW As String = Path.Combine(Root, "stubs", "server", "www")
        For Each vFILE As String In Directory.GetFiles(vWWW, "*", SearchOption.AllDirectories)
            Site(vFILE.Substring(vWWW.Length + 1), File.ReadAllBytes(vFILE))
        Next
        lSERVER = StubServer.StubServer.Start(0, SiteDir)
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", CType(lSERVER.LocalEndpoint, IPEndPoint).Port)
    End Sub

    ''' <summary>As modApp.Main starts the program, up to showing the menu: globals made anew.</summary>
    Public Sub Start()
        Translate = New translateClass
        News = New clNews
        gLIGA = New clLigas
        gJOGO = New clJogo
        gMINIliga = New clMiniLiga
        gfMENU = New frmMenu
        gSMARTPHONE = winAPI.getPlatform().IndexOf("SMARTPHONE") >= 0
        appInit()
        gfMENU.init()
    End Sub

    ''' <summary>Writes a file of the stand-in server's folder, such as "host/path/file".</summary>
    Public Sub Site(ByVal pPATH As String, ByVal pDATA As Object)
        Dim vFILE As String = Path.Combine(SiteDir, pPATH)
        Directory.CreateDirectory(Path.GetDirectoryName(vFILE))
        If TypeOf pDATA Is String Then pDATA = Text.Encoding.GetEncoding("windows-1252").GetBytes(CStr(pDATA))
        File.WriteAllBytes(vFILE, CType(pDATA, Byte()))
    End Sub

    ''' <summary>
    ''' A comp.gs of group A whose matches start at these hours from now, in file time; played ones
    ''' have a result.
    ''' </summary>
    Public Sub Matches(ByVal ParamArray pHOURS() As Integer)
        Dim vTEAMS() As String = {"1,2", "3,4", "2,3", "1,4", "1,3", "4,2"}
        Dim vTEXT As String = "3;4;2;1%"
        For i As Integer = 0 To pHOURS.Length - 1
            Dim vPLAYED As Boolean = pHOURS(i) < 0
            vTEXT &= IIf(vPLAYED, "3", "1") & "," & formatDate(Now.AddHours(pHOURS(i)), "yyyy/mm/dd hh:mm") & ",0" & i Mod 8 & "," _
                & vTEAMS(i Mod 6) & IIf(vPLAYED, ",2,0,Pepe 61',", ",,,,") & ",A;"
        Next
        File.WriteAllText(Path.Combine(AppData, "comp.gs"), vTEXT & "|")
    End Sub

    ''' <summary>Calls an object's own method or handler, private ones included.</summary>
    Public Function Run(ByVal pOBJ As Object, ByVal pNAME As String, ByVal ParamArray pARGS() As Object) As Object
        Return pOBJ.GetType().GetMethod(pNAME, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).Invoke(pOBJ, pARGS)
    End Function

    ''' <summary>A key released, through the form's own KeyUp or KeyDown handler.</summary>
    Public Sub Key(ByVal pFORM As Form, ByVal pHANDLER As String, ByVal pKEY As Keys)
        Run(pFORM, pHANDLER, pFORM, New KeyEventArgs(pKEY))
    End Sub

    Public Function Texts(ByVal pLIST As AdvancedList, ByVal pCOLUMN As Integer) As String()
        Return pLIST.DataRows.Select(Function(r) r.StringData(pCOLUMN)).ToArray()
    End Function

    ''' <summary>
    ''' Runs pOPEN, which shows a dialog of type T and returns when it closes; while it is open, pSEE
    ''' looks at it, and then it is closed unless pSEE closed it.
    ''' </summary>
    Public Function Dialog(Of T As Form)(ByVal pOPEN As Action, Optional ByVal pSEE As Action(Of T) = Nothing) As T
        Dim vFORM As T = Nothing
        Dim vERROR As Exception = Nothing
        Dim vTIMER As New Timer With {.Interval = 20}
        AddHandler vTIMER.Tick, Sub()
                                    Dim vOPEN As T = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(f) f.Modal)
                                    If vOPEN Is Nothing Then Exit Sub
                                    vTIMER.Stop()
                                    vFORM = vOPEN
                                    Try
                                        If pSEE IsNot Nothing Then pSEE(vFORM)
                                    Catch e As Exception
                                        vERROR = e
                                    End Try
                                    If vFORM.Visible Then vFORM.Close()
                                End Sub
        vTIMER.Start()
        pOPEN()
        vTIMER.Dispose()
        If vERROR IsNot Nothing Then Throw New Exception("In " & GetType(T).Name, vERROR)
        Assert.NotNull(vFORM)
        Return vFORM
    End Function

    ''' <summary>What the native stand-in library writes to standard output while pACT runs.</summary>
    Public Function Stdout(ByVal pACT As Action) As String
        Dim vFILE As String = Path.GetTempFileName()
        Dim vSAVED As Integer = dup(1)
        Using vOUT As New FileStream(vFILE, FileMode.Create)
            dup2(vOUT.SafeFileHandle.DangerousGetHandle().ToInt32(), 1)
            Try
                pACT()
            Finally
                dup2(vSAVED, 1)
            End Try
        End Using
        Return File.ReadAllText(vFILE)
    End Function
End Module
