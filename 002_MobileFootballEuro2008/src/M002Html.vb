' Hosts the Windows CE HTML viewer from htmlview.dll inside a form and feeds it pages. HTMLinit
' finds the form's native window and calls HTMLcreateControl. That function loads the library,
' registers the viewer class, creates the child window and keeps its handle in ghHTMLctrl.
' HTMLloadFile turns a help file into HTML text, and HTMLsetText replaces the viewer's content
' through ghHTMLctrl, so the control must be created first.
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.Drawing
Imports System.IO
Imports System

Module M002Html

    Public ghDLL As Integer
    ''' <summary>
    ''' Window handle of the viewer. It is zero until HTMLcreateControl has run, and every message
    ''' in HTMLsetText goes to it.
    ''' </summary>
    Public ghHTMLctrl As Integer
    Const WM_VSCROLL As Integer = &H115
    Const GW_CHILD As Integer = 5
    Const SB_PAGEDOWN As Integer = 3
    Const SB_PAGEUP As Integer = 2


    Const WM_COMMAND As Integer = 273
    Const WM_USER As Integer = 1024
    Const WM_SETTEXT As Integer = &HC
    Const WS_CHILD As Integer = &H40000000
    Const WS_VISIBLE As Integer = &H10000000
    Const WS_VSCROLL As Integer = &H200000
    Const WS_CLIPSIBLINGS As Integer = &H4000000
    Const WS_BORDER As Integer = &H800000
    Const WS_HSCROLL As Integer = &H100000

    Public Const DTM_ADDTEXT As Integer = (WM_USER + 101)
    Public Const DTM_ADDTEXTW As Integer = (WM_USER + 102)
    Public Const DTM_SETIMAGE As Integer = (WM_USER + 103)
    Public Const DTM_ENDOFSOURCE As Integer = (WM_USER + 104)
    Public Const DTM_ANCHOR As Integer = (WM_USER + 105)
    Public Const DTM_ANCHORW As Integer = (WM_USER + 106)
    Public Const DTM_ENABLESHRINK As Integer = (WM_USER + 107)
    Public Const DTM_FITTOWINDOW As Integer = (WM_USER + 108)
    Public Const DTM_SCROLLINTOVIEW As Integer = (WM_USER + 109)
    Public Const DTM_IMAGEFAIL As Integer = (WM_USER + 110)
    Public Const DTM_REALLYDONE As Integer = (WM_USER + 111)

    Public Const DTM_SELECTALL As Integer = (WM_USER + 111)
    Public Const DTM_ISSELECTION As Integer = (WM_USER + 112)

    Public Const DTM_CLEAR As Integer = (WM_USER + 113)
    Public Const DTM_ENABLECLEARTYPE As Integer = (WM_USER + 114)
    Public Const DTM_ENABLESCRIPTING As Integer = (WM_USER + 115)
    Public Const DTM_ZOOMLEVEL As Integer = (WM_USER + 116)

    Public Const DTM_LAYOUTWIDTH As Integer = (WM_USER + 117)
    Public Const DTM_LAYOUTHEIGHT As Integer = (WM_USER + 118)

#Region "API Functions"
    ''' <summary>
    ''' Coredll is the Windows CE system library. SendMessageW is declared twice so that lParam can
    ''' be passed either as a string or as a number.
    ''' </summary>
    Declare Function InitHTMLControl Lib "htmlview.dll" Alias "InitHTMLControl" (ByVal hinst As Integer) As Boolean
    Declare Function LoadLibrary Lib "Coredll" Alias "LoadLibraryW" (ByVal lpLibFileName As String) As Integer
    Declare Function CreateWindow Lib "Coredll" Alias "CreateWindowExW" (ByVal dwExStyle As Integer, ByVal lpClassName As String, ByVal lpWindowName As String, ByVal dwStyle As Integer, ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hWndParent As IntPtr, ByVal hMenu As Integer, ByVal hInstance As Integer, ByVal lpParam As String) As Integer
    Declare Function GetWindow Lib "Coredll" Alias "GetWindow" (ByVal hwnd As Integer, ByVal wCmd As Integer) As Integer
    Declare Function SetFocusAPI Lib "Coredll" Alias "SetFocus" (ByVal hwnd As Integer) As Integer
    Declare Function PostMessage Lib "Coredll" Alias "PostMessageW" (ByVal HWND As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Declare Function SendMessageString Lib "Coredll" Alias "SendMessageW" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As String) As Integer
    Declare Function SendMessageLong Lib "Coredll" Alias "SendMessageW" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
#End Region

    ''' <summary>
    ''' The native window is found by the form's caption, so that caption should be unique when this
    ''' runs. The control fills the client area right of and below the offset: a 240 by 268 client
    ''' with pX 0 and pY 26 gives a 240 by 242 control.
    ''' </summary>
    Public Sub HTMLinit(ByVal pFORM As Form, ByVal pX As Integer, ByVal pY As Integer)
        Dim vHWND As IntPtr

        vHWND = winAPI.FindWindow(Nothing, pFORM.Text)
        HTMLcreateControl(vHWND, pX, pY, pFORM.ClientRectangle.Width - pX, pFORM.ClientRectangle.Height - pY)
    End Sub

    Public Function HTMLcreateControl(ByVal phWNDparent As IntPtr, ByVal pLEFT As Integer, ByVal pTOP As Integer, ByVal pWIDTH As Integer, ByVal pHEIGHT As Integer) As Integer
        Dim vHINST As Integer = 0
        Dim vHTMLstyle As Integer = (WS_CHILD Or WS_VISIBLE Or WS_CLIPSIBLINGS)
        Const lpClass As String = "DISPLAYCLASS"
        Const lpWindowName As String = "HTMLV"
        Dim vDLLname As String = "htmlview.dll"

        ' The library is loaded and InitHTMLControl is called before CreateWindow, because that
        ' call registers the class the viewer window is created with.
        ghDLL = LoadLibrary(vDLLname)
        InitHTMLControl(vHINST)
        ghHTMLctrl = CreateWindow(0, lpClass, lpWindowName, vHTMLstyle, (pLEFT), (pTOP), pWIDTH, pHEIGHT, phWNDparent, 0, vHINST, CStr(0))

        'Use the functions window handle to set focus
        SetFocusAPI(ghHTMLctrl)

        'Set the preferred mode to shrink to better fit device windows, especially if the device has large user-set fonts
        PostMessage(ghHTMLctrl, DTM_ENABLESHRINK, 0, -1)

        'Get the "Child Window" handle - used for scrolling
        GetWindow(ghHTMLctrl, GW_CHILD)

        ' Posted messages are queued, so shrink and scripting take effect when the window
        ' processes its queue; -1 as lParam is a non-zero TRUE.
        PostMessage(ghHTMLctrl, DTM_ENABLESCRIPTING, 0, -1)
        Return ghHTMLctrl

    End Function

    ''' <summary>
    ''' The name is appended straight to the application folder, which has no trailing separator, so
    ''' it must begin with a backslash.
    ''' </summary>
    Public Function HTMLloadFile(ByVal pFILEname As String) As String
        Dim vFILEname As String = modApp.getAppPath() & pFILEname
        Dim vHTML As String = modApp.fileRead(vFILEname)

        ' fileRead reports failure as text with an "ERRO:" prefix instead of throwing. The prefix
        ' is cut off and the message is shown inside a Portuguese "page not found" page.
        If vHTML.StartsWith("ERRO:") Then
            vHTML = "<br> <br> <br><center>" _
                    & "<b><big>A página HTML não foi encontrada</big></b><br> <br> <br>" _
                    & "<small>" & vHTML.Substring(5) & "</small></center>"

        Else
            ' Image sources become absolute paths under the help folder: src='a.gif' becomes
            ' src='file:<app folder>\help\a.gif'. The match is case-sensitive and only catches
            ' "<IMG src='" written exactly.
            Dim vIDX = vHTML.IndexOf("<IMG src='")
            If vIDX >= 0 Then
                vHTML = vHTML.Replace("<IMG src='", "<IMG src='file:" & modApp.getAppPath() & "\help\")
            End If

        End If

        Return vHTML

    End Function
    ''' <summary>
    ''' SendMessage is synchronous, so the steps run in this order: an empty WM_SETTEXT clears old
    ''' content, then come ClearType, scripting and the Unicode text. DTM_ENDOFSOURCE comes last to
    ''' mark the document complete.
    ''' </summary>
    Public Sub HTMLsetText(ByVal pTEXT As String, ByVal pCLEARtype As Boolean)
        SendMessageString(ghHTMLctrl, WM_SETTEXT, 0, "")
        If pCLEARtype Then SendMessageLong(ghHTMLctrl, DTM_ENABLECLEARTYPE, 0, -1)
        SendMessageLong(ghHTMLctrl, DTM_ENABLESCRIPTING, 0, -1)
        SendMessageString(ghHTMLctrl, DTM_ADDTEXTW, 0, pTEXT)
        SendMessageLong(ghHTMLctrl, DTM_ENDOFSOURCE, 0, 0)

    End Sub

End Module
