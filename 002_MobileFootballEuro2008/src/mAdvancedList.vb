' Helpers for AdvancedList controls: moving the selection one row, adding highlighted copies of
' row templates and attaching the menu form's image list to an image cell.
Imports System.Drawing
Imports Resco.Controls

Module mAdvancedList

    ''' <summary>
    ''' With nothing selected, the first row is chosen. Otherwise the selection moves one row from
    ''' ActiveRowIndex and stops at the first row without wrapping.
    ''' </summary>
    Public Sub alsMovePrev(ByVal pLISTA As AdvancedList)
        With pLISTA
            If .SelectedRow Is Nothing Then
                If .DataRows.Count > 0 Then
                    .SelectedRow = .DataRows(0)
                End If
            Else
                If .ActiveRowIndex > 0 Then
                    .SelectedRow = pLISTA.DataRows(pLISTA.ActiveRowIndex - 1)
                End If
            End If
        End With
    End Sub
    Public Sub alsMoveNext(ByVal pLISTA As AdvancedList)
        With pLISTA
            If .SelectedRow Is Nothing Then
                If .DataRows.Count > 0 Then
                    .SelectedRow = .DataRows(0)
                End If
            Else
                If .ActiveRowIndex < .DataRows.Count - 1 Then
                    .SelectedRow = pLISTA.DataRows(pLISTA.ActiveRowIndex + 1)
                End If
            End If
        End With

    End Sub
    ''' <summary>
    ''' For each template, appends a red copy with white text and a "Sel" suffix, then returns the
    ''' original count N, so template i's copy sits at i + N. With 3 templates the copies land at 3
    ''' to 5; the For bound is read once, so copies aren't copied again.
    ''' </summary>
    Public Function alsCreateSelTemplates(ByVal pLISTA As AdvancedList) As Integer
        Dim vROWtemplate As RowTemplate
        Dim vQTDtmplts, vCNT1 As Integer

        With pLISTA
            vQTDtmplts = .Templates.Count
            For vCNT1 = 0 To .Templates.Count - 1
                vROWtemplate = .Templates(vCNT1).Clone()
                vROWtemplate.Name = vROWtemplate.Name + "Sel"
                vROWtemplate.BackColor = Color.FromArgb(237, 41, 57)
                vROWtemplate.ForeColor = Color.White
                .Templates.Add(vROWtemplate)
            Next
        End With

        Return vQTDtmplts
    End Function
    Public Sub alsLinkFlags(ByVal pLISTA As AdvancedList, ByVal pTEMPLATE As Integer, ByVal pCELL As Integer)
        ' Throws InvalidCastException if the cell is not an ImageCell.
        CType(pLISTA.Templates(pTEMPLATE).CellTemplates(pCELL), ImageCell).ImageList = gfMENU.ilsBand

    End Sub


End Module
