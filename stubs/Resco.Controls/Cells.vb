' STAND-IN for the commercial Resco.Controls list library of Windows Mobile, which no registry
' serves. A small, working list: row templates made of cells, rows drawn from them, selection and
' scrolling. It holds only the members that this program's forms use.
Imports System.Collections.ObjectModel

Public Enum Alignment
    TopLeft
    TopCenter
    TopRight
    MiddleLeft
    MiddleCenter
    MiddleRight
    BottomLeft
    BottomCenter
    BottomRight
End Enum

Public Enum SeparatorType
    Vertical
    Horizontal
End Enum

''' <summary>Where a cell takes its value: a column of the row, or a constant.</summary>
Public Class CellSource
    Public Property ColumnIndex As Integer = -1
    Public Property ConstantData As Object
End Class

''' <summary>A plain cell: a rectangle of a row template, filled with its back colour.</summary>
Public Class Cell
    Public Property Name As String = ""
    ''' <summary>Relative to the row; a width or height of -1 runs to the row's edge.</summary>
    Public Property Bounds As Rectangle
    Public Property AutoHeight As Boolean
    Public Property BackColor As Color = Color.Empty
    Public Property ForeColor As Color = Color.Empty
    Public Property CellSource As New CellSource

    Public Overridable Function Clone() As Cell
        Dim vCELL As Cell = CType(MemberwiseClone(), Cell)
        vCELL.CellSource = New CellSource With {.ColumnIndex = CellSource.ColumnIndex, .ConstantData = CellSource.ConstantData}
        Return vCELL
    End Function

    Friend Function GetData(ByVal pROW As Row) As Object
        If CellSource.ConstantData IsNot Nothing OrElse CellSource.ColumnIndex < 0 Then Return CellSource.ConstantData
        Return pROW(CellSource.ColumnIndex)
    End Function

    Friend Overridable Sub Draw(ByVal g As Graphics, ByVal pRECT As Rectangle, ByVal pDATA As Object, ByVal pCOLOR As Color)
        If BackColor.A > 0 Then
            Using vBRUSH As New SolidBrush(BackColor)
                g.FillRectangle(vBRUSH, pRECT)
            End Using
        End If
    End Sub
End Class

Public Class TextCell
    Inherits Cell
    Public Property TextFont As New Font(FontFamily.GenericSansSerif, 8.25F)
    ''' <summary>A composite format applied to the value, such as "{0}  ".</summary>
    Public Property FormatString As String = ""
    Public Property Alignment As Alignment = Alignment.MiddleLeft

    Friend Function Text(ByVal pDATA As Object) As String
        Dim vTEXT As String = If(pDATA Is Nothing, "", pDATA.ToString)
        If FormatString <> "" Then vTEXT = String.Format(FormatString, vTEXT)
        Return vTEXT
    End Function

    Friend Overrides Sub Draw(ByVal g As Graphics, ByVal pRECT As Rectangle, ByVal pDATA As Object, ByVal pCOLOR As Color)
        MyBase.Draw(g, pRECT, pDATA, pCOLOR)
        Dim vTEXT As String = Text(pDATA)
        If vTEXT = "" Then Exit Sub
        Using vFORMAT As New StringFormat, vBRUSH As New SolidBrush(pCOLOR)
            vFORMAT.Alignment = CType(Alignment Mod 3, StringAlignment)
            vFORMAT.LineAlignment = CType(Alignment \ 3, StringAlignment)
            g.DrawString(vTEXT, TextFont, vBRUSH, New RectangleF(pRECT.X, pRECT.Y, pRECT.Width, pRECT.Height), vFORMAT)
        End Using
    End Sub
End Class

''' <summary>Shows the image of ImageList whose index is the value, or ImageIndex for constant data.</summary>
Public Class ImageCell
    Inherits Cell
    Public Property ImageList As ImageList
    Public Property ImageIndex As Integer = -1

    Friend Overrides Sub Draw(ByVal g As Graphics, ByVal pRECT As Rectangle, ByVal pDATA As Object, ByVal pCOLOR As Color)
        MyBase.Draw(g, pRECT, pDATA, pCOLOR)
        Dim vINDEX As Integer = ImageIndex
        If CellSource.ConstantData Is Nothing Then
            If pDATA Is Nothing OrElse pDATA.ToString = "" Then Exit Sub
            vINDEX = CInt(Val(pDATA.ToString))
        End If
        If ImageList Is Nothing OrElse vINDEX < 0 OrElse vINDEX >= ImageList.Images.Count Then Exit Sub
        g.DrawImage(ImageList.Images(vINDEX), pRECT.X, pRECT.Y)
    End Sub
End Class

''' <summary>A line across the middle of the cell, in its colour.</summary>
Public Class SeparatorCell
    Inherits Cell
    Public Property SeparatorType As SeparatorType = SeparatorType.Vertical

    Friend Overrides Sub Draw(ByVal g As Graphics, ByVal pRECT As Rectangle, ByVal pDATA As Object, ByVal pCOLOR As Color)
        MyBase.Draw(g, pRECT, pDATA, pCOLOR)
        Using vPEN As New Pen(pCOLOR)
            If SeparatorType = SeparatorType.Horizontal Then
                g.DrawLine(vPEN, pRECT.Left, pRECT.Top + pRECT.Height \ 2, pRECT.Right, pRECT.Top + pRECT.Height \ 2)
            Else
                g.DrawLine(vPEN, pRECT.Left + pRECT.Width \ 2, pRECT.Top, pRECT.Left + pRECT.Width \ 2, pRECT.Bottom)
            End If
        End Using
    End Sub
End Class

Public Class RowTemplate
    Public Property Name As String = ""
    Public Property Height As Integer = 16
    Public Property BackColor As Color = Color.Empty
    Public Property ForeColor As Color = Color.Black
    Public ReadOnly Property CellTemplates As New Collection(Of Cell)

    ''' <summary>An independent copy: its cells are copies too.</summary>
    Public Function Clone() As RowTemplate
        Dim vTEMPLATE As New RowTemplate With {.Name = Name, .Height = Height, .BackColor = BackColor, .ForeColor = ForeColor}
        For Each vCELL As Cell In CellTemplates
            vTEMPLATE.CellTemplates.Add(vCELL.Clone())
        Next
        Return vTEMPLATE
    End Function

    ''' <summary>
    ''' The template's height, or more where an AutoHeight text cell needs it for its text.
    ''' </summary>
    Friend Function HeightFor(ByVal pROW As Row, ByVal pWIDTH As Integer) As Integer
        Dim vHEIGHT As Integer = Height
        For Each vCELL As Cell In CellTemplates
            vHEIGHT = Math.Max(vHEIGHT, CellBounds(vCELL, pROW, New Rectangle(0, 0, pWIDTH, Height)).Bottom)
        Next
        Return vHEIGHT
    End Function

    ''' <summary>
    ''' A cell's rectangle in the row; an AutoHeight text cell grows to the height of its text.
    ''' </summary>
    Private Function CellBounds(ByVal pCELL As Cell, ByVal pROW As Row, ByVal pRECT As Rectangle) As Rectangle
        Dim b As Rectangle = pCELL.Bounds
        Dim vRECT As New Rectangle(pRECT.X + b.X, pRECT.Y + b.Y, If(b.Width < 0, pRECT.Width - b.X, b.Width), If(b.Height < 0, pRECT.Height - b.Y, b.Height))
        If pCELL.AutoHeight AndAlso TypeOf pCELL Is TextCell Then
            Dim vTEXT As TextCell = CType(pCELL, TextCell)
            Dim vSIZE As Size = TextRenderer.MeasureText(vTEXT.Text(pCELL.GetData(pROW)), vTEXT.TextFont, New Size(vRECT.Width, 0), TextFormatFlags.WordBreak)
            vRECT.Height = Math.Max(vRECT.Height, vSIZE.Height)
        End If
        Return vRECT
    End Function

    Friend Sub Draw(ByVal g As Graphics, ByVal pROW As Row, ByVal pRECT As Rectangle)
        If BackColor.A > 0 Then
            Using vBRUSH As New SolidBrush(BackColor)
                g.FillRectangle(vBRUSH, pRECT)
            End Using
        End If
        For Each vCELL As Cell In CellTemplates
            vCELL.Draw(g, CellBounds(vCELL, pROW, pRECT), vCELL.GetData(pROW), If(vCELL.ForeColor.IsEmpty, ForeColor, vCELL.ForeColor))
        Next
    End Sub
End Class

''' <summary>The templates of a list, by index or by name.</summary>
Public Class TemplateCollection
    Inherits Collection(Of RowTemplate)

    Default Public Overloads ReadOnly Property Item(ByVal pNAME As String) As RowTemplate
        Get
            For Each vTEMPLATE As RowTemplate In Me
                If vTEMPLATE.Name = pNAME Then Return vTEMPLATE
            Next
            Return Nothing
        End Get
    End Property
End Class
