' STAND-IN for the commercial Resco.Controls list library (see Cells.vb): the list control and its rows.
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Public Class Row
    Private lDATA As New List(Of Object)
    Private lTEMPLATE, lTEMPLATEsel As Integer
    Friend Owner As AdvancedList

    Public Sub New(ByVal pTEMPLATE As Integer, ByVal pTEMPLATEsel As Integer, ByVal pDATA As Object())
        lTEMPLATE = pTEMPLATE
        lTEMPLATEsel = pTEMPLATEsel
        lDATA.AddRange(pDATA)
    End Sub

    ''' <summary>Writing past the data extends the row; reading past it gives Nothing.</summary>
    Default Public Property Item(ByVal pCOLUMN As Integer) As Object
        Get
            If pCOLUMN < lDATA.Count Then Return lDATA(pCOLUMN)
            Return Nothing
        End Get
        Set(ByVal value As Object)
            While lDATA.Count <= pCOLUMN
                lDATA.Add(Nothing)
            End While
            lDATA(pCOLUMN) = value
            Changed()
        End Set
    End Property

    Public Function StringData(ByVal pCOLUMN As Integer) As String
        Return CStr(Item(pCOLUMN))
    End Function

    Public Property TemplateIndex As Integer
        Get
            Return lTEMPLATE
        End Get
        Set(ByVal value As Integer)
            lTEMPLATE = value
            Changed()
        End Set
    End Property

    Public Property SelectedTemplateIndex As Integer
        Get
            Return lTEMPLATEsel
        End Get
        Set(ByVal value As Integer)
            lTEMPLATEsel = value
            Changed()
        End Set
    End Property

    ''' <summary>The height of the template the row is drawn with.</summary>
    Public ReadOnly Property Height As Integer
        Get
            If Owner Is Nothing Then Return 0
            Dim vTEMPLATE As RowTemplate = Owner.TemplateOf(Me)
            Return If(vTEMPLATE Is Nothing, 0, vTEMPLATE.HeightFor(Me, Owner.RowWidth))
        End Get
    End Property

    Private Sub Changed()
        If Owner IsNot Nothing Then Owner.Redraw()
    End Sub
End Class

Public Class HeaderRow
    Inherits Row

    Public Sub New(ByVal pTEMPLATE As Integer, ByVal pDATA As Object())
        MyBase.New(pTEMPLATE, pTEMPLATE, pDATA)
    End Sub
End Class

Public Class RowEventArgs
    Inherits EventArgs
End Class

Public Class DbConnector
    Public Property TemplateIndex As Integer
End Class

Public Class RowCollection
    Inherits Collection(Of Row)
    Private lOWNER As AdvancedList

    Friend Sub New(ByVal pOWNER As AdvancedList)
        lOWNER = pOWNER
    End Sub

    Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Row)
        item.Owner = lOWNER
        MyBase.InsertItem(index, item)
        lOWNER.Redraw()
    End Sub

    Protected Overrides Sub ClearItems()
        MyBase.ClearItems()
        lOWNER.Cleared()
    End Sub
End Class

''' <summary>
''' A list of rows drawn from templates. The selected row is drawn with its selected template; a tap
''' selects the row under it and raises RowSelect before the control's MouseDown and MouseUp reach
''' the form. Rows taller than the control scroll.
''' </summary>
Public Class AdvancedList
    Inherits Control
    Implements ISupportInitialize

    Public Event RowSelect(ByVal sender As Object, ByVal e As RowEventArgs)
    Public Event Scroll As EventHandler

    Public ReadOnly Property Templates As New TemplateCollection
    Public ReadOnly Property DataRows As RowCollection
    Public ReadOnly Property DbConnector As New DbConnector
    Public Property HeaderRow As New HeaderRow(0, New Object() {})
    Public Property ShowHeader As Boolean
    Public Property Border As Boolean
    Public Property GridColor As Color = Color.Empty
    Public Property TemplateIndex As Integer

    Private lSELECTED As Row
    Private lTOP As Integer
    Private lSUSPEND As Integer
    Private WithEvents lSCROLL As New VScrollBar

    Public Sub New()
        DataRows = New RowCollection(Me)
        DoubleBuffered = True
        lSCROLL.Dock = DockStyle.Right
        lSCROLL.Visible = False
        Controls.Add(lSCROLL)
    End Sub

    Public Property SelectedRow As Row
        Get
            Return lSELECTED
        End Get
        Set(ByVal value As Row)
            If value Is lSELECTED Then Exit Property
            lSELECTED = value
            If value IsNot Nothing Then EnsureVisible(value)
            Redraw()
            RaiseEvent RowSelect(Me, New RowEventArgs)
        End Set
    End Property

    Public ReadOnly Property ActiveRowIndex As Integer
        Get
            Return If(lSELECTED Is Nothing, -1, DataRows.IndexOf(lSELECTED))
        End Get
    End Property

    Public ReadOnly Property TopRowIndex As Integer
        Get
            Return RowIndexAt(lTOP, 0)
        End Get
    End Property

    ''' <summary>Pixels of the top row hidden above the list.</summary>
    Public ReadOnly Property TopRowOffset As Integer
        Get
            Dim vY As Integer = 0
            RowIndexAt(lTOP, vY)
            Return lTOP - vY
        End Get
    End Property

    ''' <summary>
    ''' The index of the row that covers pY, counted from the top of the first row (DataRows.Count
    ''' below the last); pTOP receives where that row starts.
    ''' </summary>
    Private Function RowIndexAt(ByVal pY As Integer, ByRef pTOP As Integer) As Integer
        pTOP = 0
        For i As Integer = 0 To DataRows.Count - 1
            If pTOP + DataRows(i).Height > pY Then Return i
            pTOP += DataRows(i).Height
        Next
        Return DataRows.Count
    End Function

    Public Sub SuspendRedraw()
        lSUSPEND += 1
    End Sub

    Public Sub ResumeRedraw()
        If lSUSPEND > 0 Then lSUSPEND -= 1
        Redraw()
    End Sub

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        SuspendRedraw()
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
        ResumeRedraw()
    End Sub

    Public Sub EnsureVisible(ByVal pINDEX As Integer)
        If pINDEX < 0 OrElse pINDEX >= DataRows.Count Then Exit Sub
        Dim vY As Integer = 0
        For i As Integer = 0 To pINDEX - 1
            vY += DataRows(i).Height
        Next
        Dim vVIEW As Integer = ClientSize.Height - HeaderHeight()
        If vY < lTOP Then
            ScrollTo(vY)
        ElseIf vY + DataRows(pINDEX).Height > lTOP + vVIEW Then
            ScrollTo(vY + DataRows(pINDEX).Height - vVIEW)
        End If
    End Sub

    Public Sub EnsureVisible(ByVal pROW As Row)
        EnsureVisible(DataRows.IndexOf(pROW))
    End Sub

    Friend Function TemplateOf(ByVal pROW As Row) As RowTemplate
        Dim vINDEX As Integer = If(pROW Is lSELECTED, pROW.SelectedTemplateIndex, pROW.TemplateIndex)
        If vINDEX < 0 OrElse vINDEX >= Templates.Count Then vINDEX = pROW.TemplateIndex
        If vINDEX < 0 OrElse vINDEX >= Templates.Count Then Return Nothing
        Return Templates(vINDEX)
    End Function

    Friend Function RowWidth() As Integer
        Return ClientSize.Width - If(lSCROLL.Visible, lSCROLL.Width, 0)
    End Function

    Friend Sub Cleared()
        lSELECTED = Nothing
        lTOP = 0
        Redraw()
    End Sub

    Friend Sub Redraw()
        If lSUSPEND > 0 Then Exit Sub
        Dim vHEIGHT As Integer = HeaderHeight()
        For Each vROW As Row In DataRows
            vHEIGHT += vROW.Height
        Next
        Dim vMAX As Integer = Math.Max(0, vHEIGHT - ClientSize.Height)
        lSCROLL.Visible = vMAX > 0
        lSCROLL.Maximum = vMAX + lSCROLL.LargeChange - 1
        If lTOP > vMAX Then ScrollTo(vMAX)
        Invalidate()
    End Sub

    Private Sub ScrollTo(ByVal pTOP As Integer)
        pTOP = Math.Max(0, pTOP)
        If pTOP = lTOP Then Exit Sub
        lTOP = pTOP
        If pTOP <= lSCROLL.Maximum Then lSCROLL.Value = pTOP
        Invalidate()
        RaiseEvent Scroll(Me, EventArgs.Empty)
    End Sub

    Private Function HeaderHeight() As Integer
        If Not ShowHeader OrElse HeaderRow.TemplateIndex >= Templates.Count Then Return 0
        Return Templates(HeaderRow.TemplateIndex).Height
    End Function

    Private Function RowAt(ByVal pY As Integer) As Row
        If pY < HeaderHeight() Then Return Nothing
        Dim vINDEX As Integer = RowIndexAt(pY - HeaderHeight() + lTOP, 0)
        Return If(vINDEX < DataRows.Count, DataRows(vINDEX), Nothing)
    End Function

    Private Sub lSCROLL_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles lSCROLL.Scroll
        ScrollTo(e.NewValue)
    End Sub

    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        MyBase.OnResize(e)
        lSCROLL.LargeChange = Math.Max(1, ClientSize.Height)
        Redraw()
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        Focus()
        Dim vROW As Row = RowAt(e.Y)
        If vROW IsNot Nothing Then SelectedRow = vROW
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
        ScrollTo(Math.Min(lTOP - e.Delta \ 4, Math.Max(0, lSCROLL.Maximum - lSCROLL.LargeChange + 1)))
        MyBase.OnMouseWheel(e)
    End Sub

    Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
        Select Case keyData
            Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.Enter
                Return True
        End Select
        Return MyBase.IsInputKey(keyData)
    End Function

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        g.Clear(BackColor)
        Dim vWIDTH As Integer = RowWidth()
        Dim vY As Integer = HeaderHeight() - lTOP
        For Each vROW As Row In DataRows
            Dim vHEIGHT As Integer = vROW.Height
            If vHEIGHT > 0 AndAlso vY + vHEIGHT > 0 AndAlso vY < ClientSize.Height Then
                TemplateOf(vROW).Draw(g, vROW, New Rectangle(0, vY, vWIDTH, vHEIGHT))
                If GridColor.A > 0 Then
                    Using vPEN As New Pen(GridColor)
                        g.DrawLine(vPEN, 0, vY + vHEIGHT - 1, vWIDTH, vY + vHEIGHT - 1)
                    End Using
                End If
            End If
            vY += vHEIGHT
        Next
        If HeaderHeight() > 0 Then
            g.FillRectangle(SystemBrushes.Window, 0, 0, vWIDTH, HeaderHeight())
            Templates(HeaderRow.TemplateIndex).Draw(g, HeaderRow, New Rectangle(0, 0, vWIDTH, HeaderHeight()))
        End If
        If Border Then g.DrawRectangle(Pens.Black, 0, 0, ClientSize.Width - 1, ClientSize.Height - 1)
        MyBase.OnPaint(e)
    End Sub
End Class
