''' <summary>
''' Holds one match that Load parses from a delimited record. Load shifts the date by gCNFdiff hours
''' and takes the team names and the round label from Translate. DataDescr then uses the stored
''' DataEx to hide the date for matches on the current day.
''' </summary>
Public Class clJogo
    Public IDEquipa1 As Integer
    Public IDEquipa2 As Integer
    Public Equipa1 As String
    Public Equipa2 As String
    Public Golos1 As String
    Public Golos2 As String
    Public Grupo As String
    Public GrupoEx As String
    Public Marcadores1 As String
    Public Marcadores2 As String
    Public Bandeira1 As Integer
    Public Bandeira2 As Integer
    Public IDlocal As Integer
    Public Local As String
    Public Dia As String
    Public Data As String
    Public DataEx As String
    Public Hora As String
    Public Template As Integer

    Sub New()

    End Sub

    Sub Load(ByVal pSTRING As String, Optional ByVal pSEPARADOR As String = ";")

        ' The eight extra separators let a record with at least two fields still reach index 9,
        ' and any missing trailing field reads as empty.
        Dim TMP As String = pSTRING & _
            pSEPARADOR & pSEPARADOR & pSEPARADOR & pSEPARADOR & _
            pSEPARADOR & pSEPARADOR & pSEPARADOR & pSEPARADOR

        Dim TMPinfo() As String = TMP.Split(pSEPARADOR)

        Template = CInt(TMPinfo(0))

        Dim tmpData As Date = TMPinfo(1)
        ' gCNFdiff is an hour offset, and zero leaves the time as read.
        If gCNFdiff Then tmpData = tmpData.AddHours(gCNFdiff)
        Dia = tmpData.Day
        Data = tmpData.ToString("d MMM ")
        Hora = tmpData.ToString("HH:mm")
        DataEx = Format(tmpData, "yyyy'/'MM'/'dd")

        ' The "0" prefix turns an empty field into 0 instead of a conversion error, while "12"
        ' becomes "012" and stays 12.
        IDEquipa1 = CInt("0" & TMPinfo(3))
        IDEquipa2 = CInt("0" & TMPinfo(4))

        Bandeira1 = IDEquipa1 - 1
        Bandeira2 = IDEquipa2 - 1

        Equipa1 = Translate.Equipas(IDEquipa1)
        Equipa2 = Translate.Equipas(IDEquipa2)

        Golos1 = TMPinfo(5).Trim
        Golos2 = TMPinfo(6).Trim

        ' Scorers are separated by "+". Each one goes on its own line after a leading line feed,
        ' so "A+B" becomes LF A LF B.
        Marcadores1 = vbLf & Replace(TMPinfo(7).Trim, "+", vbLf)
        Marcadores2 = vbLf & Replace(TMPinfo(8).Trim, "+", vbLf)

        Grupo = TMPinfo(9)
        ' Letters A–H are group names and get the group label. Each digit code selects its own
        ' Translate round label, and anything else yields a visible error label containing the raw
        ' field.
        Select Case Grupo
            Case "A" To "H"
                GrupoEx = Translate.cGrupo & " " & Grupo
            Case "8"
                GrupoEx = Translate.cOitavos
            Case "4"
                GrupoEx = Translate.cQuartos
            Case "2"
                GrupoEx = Translate.cMeias
            Case "3"
                GrupoEx = Translate.cTerceiro
            Case "1"
                GrupoEx = Translate.cFinal
            Case Else
                GrupoEx = "ERRO:|" & TMPinfo(9) & "|"
        End Select

        IDlocal = CInt("0" & TMPinfo(2))
        Local = Translate.getLocalDesc(IDlocal)
    End Sub

    ''' <summary>
    ''' Formats today with the same offset and yyyy/MM/dd layout as DataEx. It returns "" for
    ''' matches on that day and the short "d MMM " text for any other day.
    ''' </summary>
    Function DataDescr() As String
        Dim tmpHOJE As String = Format(Now().AddHours(gCNFdiff), "yyyy'/'MM'/'dd")

        If DataEx = tmpHOJE Then Return ""
        Return Data
    End Function
End Class
