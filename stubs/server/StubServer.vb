' STAND-IN for the servers that the program names (sync files, news feeds, live result, location,
' ads and the mini-league), none of which can be had. A small HTTP server on 127.0.0.1 that answers
' requests in proxy form: the program runs with http_proxy pointing here, so its URLs stay as
' written. Usage: StubServer.exe <port> <folder>
' - GET answers the file <folder>/<host>/<path>, or 404 when there is none.
' - The mini-league, a plain stand-in of a game's server: login.aspx answers "id;name;team;teamid"
'   for a user listed with that password in users.txt beside it ("user;password;id;name;team;teamid"
'   lines) and a text starting ERRO otherwise; aposta.aspx appends "userID;jogoid;golos1;golos2" to
'   apostas.txt beside it and answers OK.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Public Module StubServer

    Sub Main(ByVal args() As String)
        Start(CInt(args(0)), args(1))
        Console.WriteLine("Serving " & args(1) & " on 127.0.0.1:" & args(0))
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    ''' <summary>Serves the folder on a background thread until the listener stops.</summary>
    Public Function Start(ByVal pPORT As Integer, ByVal pFOLDER As String) As TcpListener
        Dim vLISTENER As New TcpListener(IPAddress.Loopback, pPORT)
        vLISTENER.Start()
        Dim vTHREAD As New Threading.Thread(Sub() Serve(vLISTENER, pFOLDER))
        vTHREAD.IsBackground = True
        vTHREAD.Start()
        Return vLISTENER
    End Function

    Private Sub Serve(ByVal pLISTENER As TcpListener, ByVal pFOLDER As String)
        Do
            Dim vCLIENT As TcpClient
            Try
                vCLIENT = pLISTENER.AcceptTcpClient()
            Catch
                Exit Do
            End Try
            Using vCLIENT
                Try
                    Answer(vCLIENT.GetStream(), pFOLDER)
                Catch e As IOException
                End Try
            End Using
        Loop
    End Sub

    Private Sub Answer(ByVal pSTREAM As NetworkStream, ByVal pFOLDER As String)
        Dim vREADER As New StreamReader(pSTREAM, Encoding.ASCII)
        Dim vFIRST As String = vREADER.ReadLine()
        If vFIRST Is Nothing Then Exit Sub ' closed before a request line: nothing to answer
        Dim vREQUEST() As String = vFIRST.Split(" "c)
        Dim vHOST As String = ""
        Dim vLINE As String = vREADER.ReadLine()
        While Not String.IsNullOrEmpty(vLINE)
            If vLINE.StartsWith("Host:", StringComparison.OrdinalIgnoreCase) Then vHOST = vLINE.Substring(5).Trim()
            vLINE = vREADER.ReadLine()
        End While

        Dim vURI As New Uri(If(vREQUEST(1).StartsWith("http://"), vREQUEST(1), "http://" & vHOST & vREQUEST(1)))
        Dim vFILE As String = Path.Combine(pFOLDER, vURI.Host, Uri.UnescapeDataString(vURI.AbsolutePath.TrimStart("/"c)))
        Dim vQUERY As New Dictionary(Of String, String)
        For Each vPAIR As String In vURI.Query.TrimStart("?"c).Split("&"c)
            Dim vKV() As String = vPAIR.Split("="c)
            If vKV.Length = 2 Then vQUERY(vKV(0).ToLower()) = Uri.UnescapeDataString(vKV(1))
        Next

        Dim vSTATUS As String = "200 OK"
        Dim vBODY() As Byte
        Select Case Path.GetFileName(vFILE).ToLower()
            Case "login.aspx"
                vBODY = Encoding.UTF8.GetBytes(Login(Path.Combine(Path.GetDirectoryName(vFILE), "users.txt"), vQUERY))
            Case "aposta.aspx"
                File.AppendAllText(Path.Combine(Path.GetDirectoryName(vFILE), "apostas.txt"), _
                    vQUERY("userid") & ";" & vQUERY("jogoid") & ";" & vQUERY("golos1") & ";" & vQUERY("golos2") & vbLf)
                vBODY = Encoding.UTF8.GetBytes("OK")
            Case Else
                If File.Exists(vFILE) Then
                    vBODY = File.ReadAllBytes(vFILE)
                Else
                    vSTATUS = "404 Not Found"
                    vBODY = Encoding.ASCII.GetBytes("Not Found")
                End If
        End Select

        Dim vHEAD() As Byte = Encoding.ASCII.GetBytes("HTTP/1.0 " & vSTATUS & vbCrLf & "Content-Length: " & vBODY.Length & vbCrLf _
                                                  & "Connection: close" & vbCrLf & vbCrLf)
        pSTREAM.Write(vHEAD, 0, vHEAD.Length)
        pSTREAM.Write(vBODY, 0, vBODY.Length)
    End Sub

    ''' <summary>"id;name;team;teamid" of the user with that password, or an ERRO text.</summary>
    Private Function Login(ByVal pUSERS As String, ByVal pQUERY As Dictionary(Of String, String)) As String
        If File.Exists(pUSERS) AndAlso pQUERY.ContainsKey("username") AndAlso pQUERY.ContainsKey("password") Then
            For Each vLINE As String In File.ReadAllLines(pUSERS)
                Dim vUSER() As String = vLINE.Split(";"c)
                If vUSER.Length = 6 AndAlso vUSER(0) = pQUERY("username") AndAlso vUSER(1) = pQUERY("password") Then
                    Return String.Join(";", vUSER, 2, 4)
                End If
            Next
        End If
        Return "ERRO: utilizador ou palavra-passe errados"
    End Function

End Module
