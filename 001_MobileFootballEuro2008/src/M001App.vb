' Holds the program's shared state and helpers: install paths, two loaded images with their
' transparency keys, fonts, brushes, a pen, and single Registry and translateClass instances
' reached through public fields. Main must run first, since it loads the images and sets their
' color keys before opening frmLang modally. The file helpers read text whole or split it on a
' separator, and rewrite files, reporting failure as returned text or silently instead of
' throwing.
Imports System.IO
Imports System.Reflection
Imports System.Drawing.Imaging
Imports Microsoft.WindowsCE.Forms

Module M001App

#Region " ENVIROMENT "
Public cAPPpath As String = getAppPath()
Public Const cREGfolder As String = "Software\ObriVel\MobileFootballE2008"
Public cSCREEN As Rectangle
Public cSCREENw As Integer = 0
Public cSCREENh As Integer = 0
#End Region
#Region "ENVIROMENTVARIABLES"
Public gAPPpath As String = getAppPath()
''' <summary>
''' Depends on gAPPpath being set first, which holds because module fields initialise in declaration
''' order.
''' </summary>
Public gAPPdata As String = gAPPpath & "\Data\"

Public gIMAGEM As Image
Public gIMAGEMlogo As Image

Public gATTRimg As New ImageAttributes
Public gATTRlogo As New ImageAttributes

Public gFONTsmall As New Font(FontFamily.GenericSansSerif, 8.0F, FontStyle.Regular)
Public gFONTsmallb As New Font(FontFamily.GenericSansSerif, 8.0F, FontStyle.Bold)

Public gBRUSHblack As New SolidBrush(Color.Black)
Public gBRUSHwhite As New SolidBrush(Color.White)
Public gBRUSHred As New SolidBrush(Color.FromArgb(237, 41, 57))

Public gBLACKpen As New Pen(Color.Black)

Public Reg As New Registry
Public Translate As New translateClass
#End Region

Public Sub Main()
    ' Any load failure is skipped, so the dialog still opens, with Nothing in place of an image
    ' that failed.
    On Error Resume Next
    gIMAGEM = imageLoadFile("\data\edata0.dat")
    gIMAGEMlogo = imageLoadFile("\data\lgsp.dat")
    ' Equal low and high keys make only pure white pixels transparent when drawn with gATTRimg.
    gATTRimg.SetColorKey(Color.FromArgb(255, 255, 255), Color.FromArgb(255, 255, 255))
    gATTRlogo.SetColorKey(Color.FromArgb(42, 102, 49), Color.FromArgb(42, 102, 49))

    'inicia o programa
    Dim tFORM As New frmLang
    tFORM.ShowDialog()

End Sub

Public Function fileRead(ByVal pFILEname As String) As String
    Try
        Dim tFILE As New StreamReader(pFILEname)
        Dim tRETURNstring As String = tFILE.ReadToEnd()
        tFILE.Close()
        Return (tRETURNstring)
    Catch e As Exception
        ' Errors come back as text prefixed ERRO:, so callers can only tell them from file content
        ' by checking that prefix.
        Return "ERRO:" & e.Message
    End Try
End Function
Public Function fileReadEx(ByVal pFILEname As String, Optional ByVal pSEPARADOR As String = "|") As String()
    Dim tCONTEUDO As String = fileRead(pFILEname)
    ' The text is cleaned through the ByRef argument, not the return value; for example "a|b|"
    ' plus a line break becomes "a|b|", then "a|b", then the array {"a","b"}.
    stringClearLFCR(tCONTEUDO)
    If tCONTEUDO.EndsWith(pSEPARADOR) Then tCONTEUDO = tCONTEUDO.Substring(0, tCONTEUDO.Length - 1)
    Return (tCONTEUDO.Split(CChar(pSEPARADOR)))
End Function
Public Sub fileWriteString(ByVal pFILEname As String, ByRef tCONTEUDO As String)
    ' The file is closed also when the write fails.
    Dim tFILE As Stream = Nothing
    Try
        File.Delete(pFILEname)
        tFILE = File.Open(pFILEname, FileMode.Create, FileAccess.Write)
        Dim tSTREAM As New StreamWriter(tFILE)
        tSTREAM.Write(tCONTEUDO)
        tSTREAM.Flush()
        tSTREAM.Close()
    Catch e As Exception
    Finally
        ' Closes the underlying stream even when the writer was never created or threw before
        ' closing it.
        If Not tFILE Is Nothing Then tFILE.Close()
    End Try
End Sub
Public Function stringClearLFCR(ByRef pSTRING As String) As String
    Do While pSTRING.IndexOf(vbLf) >= 0
        pSTRING = Replace(pSTRING, vbLf, "")
    Loop
    Do While pSTRING.IndexOf(vbCr) >= 0
        pSTRING = Replace(pSTRING, vbCr, "")
    Loop
    pSTRING = pSTRING.Trim()
End Function
Public Function getAppPath() As String
    Return Trim(System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location))
End Function

Public Function getImgPath() As String
    Return getAppPath()
End Function
Public Function imageLoadFile(ByVal pFILEname As String) As Image
    On Error Resume Next
    Dim tFILEimage As String = getImgPath() & "\" & pFILEname
    ' If opening or decoding fails, On Error Resume Next skips the Return, so the function yields
    ' Nothing.
    Return New Bitmap(File.OpenRead(tFILEimage))
End Function
Public Sub imageLoadResource()
    gIMAGEM = New Bitmap(Assembly.GetExecutingAssembly.GetManifestResourceStream("MobileFootballEuro2008.MobileFootball.dat"))
End Sub

Public Sub setWAITmode(Optional ByVal pWAIT As Boolean = True)
    If pWAIT = True Then
        If Not Cursor.Current Is Cursors.WaitCursor Then Cursor.Current = Cursors.WaitCursor
    Else
        If Not Cursor.Current Is Cursors.Default Then Cursor.Current = Cursors.Default
    End If
    waitEvents()
End Sub

Public Sub waitEvents()
    Dim i As Integer = 0
    ' Runs DoEvents eleven times, i from 0 to 10, so queued messages such as the cursor change are
    ' handled before returning.
    Do While i <= 10
        System.Windows.Forms.Application.DoEvents()
        i = i + 1
    Loop
End Sub

End Module
