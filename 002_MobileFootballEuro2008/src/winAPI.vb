' Wraps native Windows CE calls from coredll and aygshell for use by the forms. getHWND gets a
' control's window handle by briefly giving it mouse capture, and lbSetTabs needs that handle to
' send the list-box tab-stop message. frmSetFullscreen finds a window by title, brings it forward,
' hides the taskbar and sizes the window to the primary screen. StartEXE starts a process, and
' Device_OemInfo and getPlatform read device strings through SystemParametersInfo.
Imports System.Runtime.InteropServices
Imports System.Text

Module winAPI

    Declare Auto Function SetCapture Lib "Coredll" (ByVal hWND As IntPtr) As IntPtr
    Declare Auto Function GetCapture Lib "Coredll" () As IntPtr
    Declare Auto Function FindWindow Lib "Coredll" (<MarshalAs(UnmanagedType.LPTStr)> ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr
    Public Declare Function SetForegroundWindow Lib "coredll.dll" (ByVal hwnd As IntPtr) As Boolean
    Public Declare Function SetWindowPos Lib "coredll.dll" (ByVal hwnd As IntPtr, ByVal hWndInsertAfter As IntPtr, _
        ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal uFlags As Integer) As Boolean
    Public Declare Function SHFullscreen Lib "aygshell.dll" (ByVal hwndRequester As IntPtr, ByVal dwState As Integer) As Boolean

    ''' <summary>
    ''' SendMessageINT, SendMessageSTR and SendMessageLB all bind the same SendMessage entry point,
    ''' each with parameter types suited to its own use.
    ''' </summary>
    Public Declare Function SendMessageINT Lib "coredll.dll" Alias "SendMessage" ( _
    ByVal hWND As Integer, _
    ByVal MSG As Integer, _
    ByRef pWPARAM As Integer, _
    ByVal lPARAM As Integer) As Integer

    Public Declare Function SendMessageSTR Lib "coredll.dll" Alias "SendMessage" ( _
    ByVal hWND As IntPtr, _
    ByVal MSG As Integer, _
    ByRef pSTRING As String, _
    ByVal lPARAM As IntPtr) As Integer

    Public Declare Function SendMessageLB Lib "coredll.dll" Alias "SendMessage" ( _
    ByVal hWND As IntPtr, _
    ByVal MSG As Integer, _
    ByVal pCOUNT As Integer, _
    ByRef lFIRSTtab As Integer) As Integer


    ''' <summary>
    ''' The startup information is passed as a raw byte buffer and the process-information pointer
    ''' as an IntPtr.
    ''' </summary>
    <DllImport("Coredll.dll", EntryPoint:="CreateProcess")> _
    Public Function CreateProcess(ByVal EXEname As String, _
        ByVal ParamLine As String, _
        ByVal lpProcessAttribute As IntPtr, _
        ByVal lpThreadAttributes As IntPtr, _
        ByVal boolInheritHandles As Integer, _
        ByVal dwCreationFlags As Integer, _
        ByVal lpEnvironment As IntPtr, _
        ByVal lpCurrentDir As IntPtr, _
        ByVal si() As Byte, _
        ByVal pi As IntPtr) As Integer
    End Function

    ''' <summary>
    ''' The current capture owner is saved first and restored at the end. The control holds the
    ''' mouse only long enough for GetCapture to report its handle.
    ''' </summary>
    Public Function getHWND(ByVal pCONTROL As System.Windows.Forms.Control)
        Dim loseCaptureHwnd As IntPtr = GetCapture() ' Store the hwnd that fall the mouse.
        pCONTROL.Capture = True ' Set the mouse 
        Dim controlHwnd As IntPtr = GetCapture()
        pCONTROL.Capture = False
        SetCapture(loseCaptureHwnd)

        Return controlHwnd
    End Function

    ''' <summary>
    ''' pFORMname must be the exact window title. If no window matches, the zero handle from
    ''' FindWindow is passed to each call below.
    ''' </summary>
    Public Sub frmSetFullscreen(ByVal pFORMname)
        Dim hwndMain As IntPtr = FindWindow(Nothing, CStr(pFORMname))
        SetForegroundWindow(hwndMain)
        SHFullscreen(hwndMain, SHFS_HIDETASKBAR)

        ' SWP_NOZORDER keeps the window's place in the Z order, so hWndInsertAfter is not used.
        SetWindowPos(hwndMain, IntPtr.Zero, 0, 0, System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width, System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height, SWP_NOZORDER)
    End Sub

    ''' <summary>
    ''' pTABS is a comma-separated list of integers. "60,120" gives an array of three, because VB
    ''' sizes it to upper bound 2, holding 60, 120 and an unused 0. SendMessageLB then gets a count
    ''' of 2 and the first element by reference. A non-numeric item makes CInt throw.
    ''' </summary>
    Sub lbSetTabs(ByVal pCONTROL As System.Windows.Forms.Control, ByRef pTABS As String)
        Dim hwnd As IntPtr = CType(getHWND(pCONTROL), IntPtr)
        Dim lTABS() As String = pTABS.Split(",")
        Dim lCOUNT As Integer = lTABS.Length
        Dim lTabs2(lCOUNT) As Integer
        For i As Integer = 0 To lTABS.Length - 1
            lTabs2(i) = CInt(lTABS(i))
        Next

        '? lParam: The number of tab stops that are contained in the array. If this parameter is zero, (TabStops contains one element) tabs are set at the default distances of 32 dialog template units.

        SendMessageLB(hwnd, LB_SETTABSTOPS, lCOUNT, lTabs2(0))
    End Sub

    ''' <summary>
    ''' Passes straight through to SendMessageINT and drops its result.
    ''' </summary>
    Sub SendMessage(ByVal hWND As Integer, ByVal MSG As Integer, ByVal wParam As Integer, ByRef lParam As Integer)
        SendMessageINT(hWND, MSG, wParam, lParam)
    End Sub

    ''' <summary>
    ''' The startup information is a zeroed 129-byte buffer. The CreateProcess result is ignored, so
    ''' a failed start is not reported.
    ''' </summary>
    Sub StartEXE(ByVal pEXE As String, ByVal pLINE As String)
        Dim si(128) As Byte
        CreateProcess(pEXE, pLINE, System.IntPtr.Zero, System.IntPtr.Zero, 0, 0, System.IntPtr.Zero, System.IntPtr.Zero, si, System.IntPtr.Zero)
    End Sub

#Region "DEVICE INFO"
    <DllImport("coredll.dll", EntryPoint:="SystemParametersInfo")> _
    Public Function SystemParametersInfo(ByVal uiAction As Integer, ByVal uiParam As Integer, ByVal pvParam As StringBuilder, ByVal fWinIni As Integer) As Boolean
    End Function

    <DllImport("Coredll", EntryPoint:="SystemParametersInfo")> _
    Public Function SystemParametersInfo(ByVal uiAction As Integer, ByVal uiParam As Integer, ByVal pvParam As Byte(), ByVal fWinIni As Integer) As Boolean
    End Function

    Public Const SPI_GETPLATFORMTYPE As Integer = &H101
    Public Const SPI_GETOEMINFO As Integer = &H102

    ''' <summary>
    ''' The buffer size is written into the buffer's first four bytes before the call. On success
    ''' all 129 bytes are decoded as UTF-16, trailing zero characters included, and on failure
    ''' Nothing is returned. Any exception from the call is rethrown as a new Exception carrying the
    ''' original exception's text.
    ''' </summary>
    Public Function Device_OemInfo(ByVal pPARAM As Integer) As String
        Dim oemInfo(128) As Byte
        Dim bufLen As Integer = oemInfo.Length
        BitConverter.GetBytes(bufLen).CopyTo(oemInfo, 0)
        Dim bOK As Boolean
        Try
            bOK = SystemParametersInfo(pPARAM, bufLen, oemInfo, 0)
        Catch ex As Exception
            bOK = False
            Throw New Exception(ex.ToString())
        End Try
        If bOK Then
            Return Encoding.Unicode.GetString(oemInfo, 0, bufLen)
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Reads the platform string into a 200-character buffer and returns it in upper case; the
    ''' call's success result is not checked.
    ''' </summary>
    Public Function getPlatform() As String
        Dim sb As New StringBuilder(200)
        SystemParametersInfo(SPI_GETPLATFORMTYPE, 200, sb, 0)

        'Type = TYPE_SMARTPHONE-Qtek 9000
        Return sb.ToString().ToUpper()
    End Function

#End Region

    Public Const SHFS_HIDETASKBAR As Integer = &H2
    Public Const SWP_NOZORDER As Integer = &H4
    Public Const LB_SETTABSTOPS As Integer = &H192

    Public Const HWND_BROADCAST As Integer = &HFFFF
    Public Const WM_WININICHANGE As Integer = &H1A

End Module
