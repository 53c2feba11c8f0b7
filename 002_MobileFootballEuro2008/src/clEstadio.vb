''' <summary>
''' Builds one stadium from its gLIGA.Estadios entry, calling loadEstadiosImgs first so that array
''' is loaded; the name and city come from Translate by ID, and fields 0–2 hold the capacity, a text
''' whose "\n" markers become line feeds, and the match count.
''' </summary>
Public Class clEstadio
    Public ID As Integer = -1
    Public Nome As String = ""
    Public Cidade As String
    Public Capacidade As String = ""
    Public Equipa As String = ""
    Public Jogos As Integer = 0

    Sub New()

    End Sub

    Sub New(ByVal pID As Integer)
        gLIGA.loadEstadiosImgs()
        Dim tmpRAW() As String = gLIGA.Estadios(pID).Split(";")

        ID = pID
        Nome = Translate.Estadios(ID)
        Cidade = Translate.Cidades(ID)

        Capacidade = tmpRAW(0)
        Equipa = tmpRAW(1).Replace("\n", vbLf)
        Jogos = CInt(tmpRAW(2))

    End Sub
End Class
