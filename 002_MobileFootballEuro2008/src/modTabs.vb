''' <summary>
''' Draws a row of text tabs along the top of a panel and maps a click's X position back to a tab
''' index. Both paint routines store each non-empty tab's right edge in pTABx, and both mouse
''' routines search that array, so a paint must run before hit testing. Empty tab names are skipped
''' in both drawing and hit testing.
''' </summary>
Module modTabs

    ''' <summary>
    ''' Returns the first non-empty tab whose stored right edge is beyond X, or -1 when X is past
    ''' every edge; e.g. edges {60, 130} with X = 70 give 1.
    ''' </summary>
    Public Function tabsMouseDown(ByVal X As Integer, ByVal lTABS() As String, ByVal lTABx() As Integer) As Integer
        Dim I As Integer
        For I = 0 To lTABS.Length - 1
            If lTABx(I) > X And lTABS(I) <> "" Then Exit For
        Next
        If I >= lTABS.Length Then Return -1
        Return I
    End Function

    Public Function tabsMouseUp(ByVal X As Integer, ByVal lTABS() As String, ByVal lTABx() As Integer) As Integer
        Dim I As Integer
        For I = 0 To lTABS.Length - 1
            If lTABx(I) > X And lTABS(I) <> "" Then Exit For
        Next
        If I >= lTABS.Length Then Return -1
        Return I
    End Function

    Public Sub tabsPaint(ByVal pPANEL As Graphics, ByVal pTABid As Integer, ByVal pTABs() As String, ByRef pTABx() As Integer)
        Dim w As Integer

        Dim I As Integer, x As Integer = 8
        ' With the first tab selected, the left margin is filled so its highlight reaches the
        ' panel edge.
        If pTABid = 0 Then
            pPANEL.FillRectangle(gBRUSHtabs, 0, 24, 10, 22)
        End If
        For I = 0 To pTABs.Length - 1
            If pTABs(I) <> "" Then
                If I = pTABid Then
                    w = pPANEL.MeasureString(pTABs(I), gFONTsmallb).Width
                    pPANEL.FillRectangle(gBRUSHtabs, x, 24, w + 6, 22)
                    pPANEL.DrawString(pTABs(I), gFONTsmallb, gBRUSHwhite, x + 3, 26)
                    ' Advances past the box (text plus 6) and a 12-pixel gap.
                    x += w + 6 + 12
                Else
                    ' The icon is cut from gIMAGEM in 15-pixel steps chosen by the tab position I.
                    pPANEL.DrawImage(gIMAGEM, New Rectangle(x, 23, 14, 14), New Rectangle(157 + I * 15, 28, 14, 14), GraphicsUnit.Pixel)
                    x += 11
                    w = pPANEL.MeasureString(pTABs(I), gFONTsmall).Width
                    pPANEL.DrawString(pTABs(I), gFONTsmall, gBRUSHwhite, x, 28)
                    x += w + 12
                End If
                ' This right edge is what the mouse routines compare X against.
                pTABx(I) = x
            End If
        Next
        pPANEL.FillRectangle(gBRUSHtabs, 0, 42, 800, 4)
    End Sub

    Public Sub tabsPaintEx(ByVal pPANEL As Graphics, ByVal pTABid As Integer, ByVal pTABs() As String, ByRef pTABx() As Integer)
        Dim w As Integer, f As Integer = 0
        Dim I As Integer, x As Integer = 8
        If pTABid = 0 Then
            pPANEL.FillRectangle(gBRUSHtabs, 0, 24, 10, 22)
        End If
        For I = 0 To pTABs.Length - 1
            If pTABs(I) <> "" Then
                If I = pTABid Then
                    w = pPANEL.MeasureString(pTABs(I), gFONTsmallb).Width
                    pPANEL.FillRectangle(gBRUSHtabs, x, 24, w + 6, 22)
                    pPANEL.DrawString(pTABs(I), gFONTsmallb, gBRUSHwhite, x + 3, 26)
                    x += w + 6 + 12
                Else
                    ' Unlike tabsPaint, the icon step f counts only unselected tabs, so icons stay
                    ' consecutive from 217 whichever tab is selected.
                    pPANEL.DrawImage(gIMAGEM, New Rectangle(x, 23, 14, 14), New Rectangle(217 + f * 15, 28, 14, 14), GraphicsUnit.Pixel)
                    x += 11
                    f += 1
                    w = pPANEL.MeasureString(pTABs(I), gFONTsmall).Width
                    pPANEL.DrawString(pTABs(I), gFONTsmall, gBRUSHwhite, x, 28)
                    x += w + 12
                End If
                pTABx(I) = x
            End If
        Next
        pPANEL.FillRectangle(gBRUSHtabs, 0, 42, 800, 4)

    End Sub

End Module
