' A small stand-in for GrapeCity ElTabelle's MultiRowSheet grid, which no package registry serves.
' It is written on plain Windows Forms: an owner-drawn UserControl with one TextBox editor over the
' active cell. It has only the members that OT0310 calls. The layout (TemplateData) is read from
' a plain text resource; TemplateData.Parse describes the format.
Imports System.ComponentModel
Imports System.Globalization

Namespace GrapeCity.Win.ElTabelle

    Public Enum MKeyAction
        Right = 1
        Left = 2
        Up = 3
        Down = 4
    End Enum

    Public Enum EditType
        Normal
        KeepHighlight
    End Enum

    ' Forward moves (Enter, Tab, Right at the end of the text, setting ActiveCellKey) are
    ' MoveCellToNext, backward moves (Shift+Tab, Left at the start) MoveCellToPrevious, Up/Down
    ' the row values. A mouse click gives the value that matches its direction.
    Public Enum MoveStatus
        MoveCellToNext
        MoveCellToPrevious
        MoveCellToNextRow
        MoveCellToPreviousRow
    End Enum

    Public Enum CellNotifyEvents
        EditKeyDown
        MRowHeader_Click
    End Enum

    Public Class MCellNotifyEventArgs
        Inherits EventArgs
        Public ReadOnly Property Name As CellNotifyEvents
        Public Sub New(n As CellNotifyEvents)
            Name = n
        End Sub
    End Class

    Public Class MEnterEditEventArgs
        Inherits EventArgs
    End Class

    Public Class MLeaveCellEventArgs
        Inherits CancelEventArgs
        Public ReadOnly Property MoveStatus As MoveStatus
        Public Sub New(s As MoveStatus)
            MoveStatus = s
        End Sub
    End Class

    ' One cell of the template; also what ColumnHeaders(line, index) returns.
    Public Class TemplateCell
        Public Key, Caption, Kind As String
        Public Line, X, Width, Height As Integer
        Public ReadOnly Property Size As Size
            Get
                Return New Size(Width, Height)
            End Get
        End Property
    End Class

    <TypeConverter(GetType(TemplateDataConverter))>
    Public Class TemplateData
        Public Cells As New List(Of TemplateCell)
        Public RowHeaderWidth As Integer = 40, HeaderHeight As Integer = 20, LineHeight As Integer = 22, Lines As Integer = 1

        ' Text form: "rowHeaderWidth,headerLineHeight,lineHeight; KEY,line,width,kind,caption; ..."
        ' kind is date, number, text or check. Cells are listed in move order (the first one is
        ' where a record is entered); within a line they stand left to right in listed order.
        Public Shared Function Parse(s As String) As TemplateData
            Dim t As New TemplateData, p() As String = s.Split(";"c), h() As String = p(0).Split(","c)
            t.RowHeaderWidth = CInt(h(0)) : t.HeaderHeight = CInt(h(1)) : t.LineHeight = CInt(h(2))
            Dim xs As New Dictionary(Of Integer, Integer)
            For i As Integer = 1 To p.Length - 1
                Dim f() As String = p(i).Trim().Split(New Char() {","c}, 5)
                If f.Length < 5 Then Continue For
                Dim c As New TemplateCell With {.Key = f(0).Trim(), .Line = CInt(f(1)), .Width = CInt(f(2)),
                    .Kind = f(3).Trim(), .Caption = f(4).Trim(), .Height = t.HeaderHeight}
                If Not xs.ContainsKey(c.Line) Then xs(c.Line) = t.RowHeaderWidth
                c.X = xs(c.Line) : xs(c.Line) += c.Width
                t.Lines = Math.Max(t.Lines, c.Line + 1)
                t.Cells.Add(c)
            Next
            Return t
        End Function

        Friend Function Find(key As String) As TemplateCell
            Return Cells.Find(Function(c) c.Key = key)
        End Function
    End Class

    Public Class TemplateDataConverter
        Inherits TypeConverter
        Public Overrides Function CanConvertFrom(context As ITypeDescriptorContext, sourceType As Type) As Boolean
            Return sourceType Is GetType(String) OrElse MyBase.CanConvertFrom(context, sourceType)
        End Function
        Public Overrides Function ConvertFrom(context As ITypeDescriptorContext, culture As CultureInfo, value As Object) As Object
            If TypeOf value Is String Then Return TemplateData.Parse(CStr(value))
            Return MyBase.ConvertFrom(context, culture, value)
        End Function
    End Class

    Public Class Cell
        Friend Owner As MultiRowSheet, Def As TemplateCell, v As Object

        Public Property Value As Object
            Get
                If v Is Nothing AndAlso Def.Kind = "check" Then Return 0
                Return v
            End Get
            Set(value As Object)
                v = value
                Owner.CellChanged(Me)
            End Set
        End Property

        ' As shown: "0" for an empty number, "0000/00/00" for an empty date, 0/1 for a check.
        Public Property Text As String
            Get
                Dim s As String = If(v Is Nothing OrElse IsDBNull(v), "", v.ToString())
                Select Case Def.Kind
                    Case "number"
                        Dim d As Decimal
                        If s.Trim() = "" Then Return "0"
                        If Decimal.TryParse(s, NumberStyles.Any, CultureInfo.CurrentCulture, d) Then Return d.ToString("0.##########", CultureInfo.CurrentCulture)
                    Case "date"
                        If s.Trim() = "" OrElse s.Trim() = "0" Then Return "0000/00/00"
                        If TypeOf v Is Date Then Return CDate(v).ToString("yyyy/MM/dd", CultureInfo.InvariantCulture)
                    Case "check"
                        Return CInt(Value).ToString()
                End Select
                Return s
            End Get
            Set(value As String)
                Me.Value = If(Def.Kind = "check", CObj(CInt(Val(value))), value)
            End Set
        End Property
    End Class

    ' One record; RowHeaders(mrow, row, col) also returns it for its Caption.
    Public Class MRow
        Friend Owner As MultiRowSheet, cap As String, back As Color = Color.Empty
        Friend Cells As New Dictionary(Of String, Cell)

        Public Property BackColor As Color
            Get
                Return back
            End Get
            Set(value As Color)
                back = value : Owner.Invalidate()
            End Set
        End Property

        ' Without a caption of its own a record shows its number (1, 2, ...).
        Public Property Caption As String
            Get
                Return If(cap, (Owner.MRows.IndexOf(Me) + 1).ToString())
            End Get
            Set(value As String)
                cap = value : Owner.Invalidate()
            End Set
        End Property

        Friend Function GetCell(key As String) As Cell
            Dim c As Cell = Nothing
            If Not Cells.TryGetValue(key, c) Then
                c = New Cell With {.Owner = Owner, .Def = Owner.Data.Find(key)}
                If c.Def Is Nothing Then Throw New ArgumentException("No cell " & key)
                Cells(key) = c
            End If
            Return c
        End Function
    End Class

    Public Class RowHeaderList
        Friend Owner As MultiRowSheet
        Public Property MaxMHeaders As Integer
        Default Public ReadOnly Property Item(mrow As Integer, row As Integer, col As Integer) As MRow
            Get
                Return Owner.MRows(mrow)
            End Get
        End Property
        Public Function GetColumnWidth(col As Integer) As Integer
            Return Owner.Data.RowHeaderWidth
        End Function
    End Class

    Public Class RowFooterList
        Public Property MaxMFooters As Integer
    End Class

    Public Class ColumnHeaderList
        Friend Owner As MultiRowSheet
        Default Public ReadOnly Property Item(row As Integer, col As Integer) As TemplateCell
            Get
                Return Owner.Data.Cells.FindAll(Function(c) c.Line = row)(col)
            End Get
        End Property
    End Class

    ' Key -> actions (MKeyAction values; -1 = the grid does nothing with the key).
    Public Class ShortcutList
        Friend Map As New Dictionary(Of Keys, Integer()) From {{Keys.Enter, {1}}, {Keys.Tab, {1}},
            {Keys.Shift Or Keys.Tab, {2}}, {Keys.Up, {3}}, {Keys.Down, {4}}}
        Public Sub Add(key As Keys, actions As MKeyAction())
            Map(key) = Array.ConvertAll(actions, Function(a) CInt(a))
        End Sub
        Public Sub Add(key As Keys, actions As Integer())
            Map(key) = actions
        End Sub
    End Class

    Friend Class CellEditor
        Inherits TextBox
        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Tab, Keys.Enter, Keys.Up, Keys.Down, Keys.Left, Keys.Right
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function
    End Class

    Public Class MultiRowSheet
        Inherits UserControl
        Implements ISupportInitialize

        Public Event CellNotify(sender As Object, e As MCellNotifyEventArgs)
        Public Event EnterEdit(sender As Object, e As MEnterEditEventArgs)
        Public Event LeaveCell(sender As Object, e As MLeaveCellEventArgs)

        Public ReadOnly MRows As New List(Of MRow)
        Public ReadOnly RowHeaders As New RowHeaderList With {.Owner = Me}
        Public ReadOnly RowFooters As New RowFooterList
        Public ReadOnly ColumnHeaders As New ColumnHeaderList With {.Owner = Me}
        Public ReadOnly Shortcuts As New ShortcutList
        Public Property AlternateMRowColor As Boolean
        Public Property MRowColorPattern As Color()
        Public Property KeepHighlighted As Boolean
        Public Property EditType As EditType
        Public Property HighlightEditText As Boolean
        Public Property ExitOnArrows As Boolean = True

        Private tmpl As New TemplateData, cur As Integer = -1, curKey As String = "", topRow As Integer
        Private ReadOnly ed As New CellEditor, vsb As New VScrollBar
        Private lastClick As Long = -1000000, lastPt As Point

        Public Sub New()
            SetStyle(ControlStyles.StandardDoubleClick, False)
            DoubleBuffered = True
            BorderStyle = BorderStyle.FixedSingle
            ed.BorderStyle = BorderStyle.FixedSingle : ed.AutoSize = False
            vsb.Dock = DockStyle.Right : vsb.Visible = False : vsb.TabStop = False
            Controls.Add(ed) : Controls.Add(vsb)
            AddHandler ed.KeyDown, AddressOf EdKeyDown
            AddHandler ed.KeyPress, AddressOf EdKeyPress
            AddHandler ed.MouseDown, Sub(s, e) OnMouseDown(New MouseEventArgs(e.Button, e.Clicks, e.X + ed.Left, e.Y + ed.Top, e.Delta))
            AddHandler ed.Leave, Sub(s, e) Commit()
            AddHandler vsb.Scroll, Sub(s, e) ScrollTo(e.NewValue)
            LoadEditor()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Property Data As TemplateData
            Get
                Return tmpl
            End Get
            Set(value As TemplateData)
                tmpl = If(value, New TemplateData) : UpdateScroll() : Invalidate()
            End Set
        End Property

        ' Growing adds empty records, shrinking drops the last ones (0 clears all).
        Public Property MaxMRows As Integer
            Get
                Return MRows.Count
            End Get
            Set(value As Integer)
                value = Math.Max(value, 0)
                Do While MRows.Count < value
                    MRows.Add(New MRow With {.Owner = Me})
                Loop
                If MRows.Count > value Then MRows.RemoveRange(value, MRows.Count - value)
                If cur >= MRows.Count Then cur = -1 : curKey = ""
                UpdateScroll() : LoadEditor() : Invalidate()
                If ContainsFocus Then EnsureActive()
            End Set
        End Property

        Default Public ReadOnly Property Item(mrow As Integer, key As String) As Cell
            Get
                Return MRows(mrow).GetCell(key)
            End Get
        End Property

        Public ReadOnly Property ActiveCell As Cell
            Get
                Return If(cur < 0, Nothing, Item(cur, curKey))
            End Get
        End Property

        Public ReadOnly Property ActiveMRowIndex As Integer
            Get
                Return cur
            End Get
        End Property

        ' Setting it moves within the active record; LeaveCell (MoveCellToNext) comes first.
        Public Property ActiveCellKey As String
            Get
                Return curKey
            End Get
            Set(value As String)
                If cur < 0 Then
                    curKey = value
                ElseIf value <> curKey Then
                    MoveTo(cur, value, MoveStatus.MoveCellToNext)
                End If
            End Set
        End Property

        Private ReadOnly Property RecH As Integer
            Get
                Return tmpl.LineHeight * tmpl.Lines
            End Get
        End Property

        Private ReadOnly Property HeadH As Integer
            Get
                Return tmpl.HeaderHeight * tmpl.Lines
            End Get
        End Property

        Private Function VisibleCount() As Integer
            Return Math.Max(1, (ClientSize.Height - HeadH) \ RecH)
        End Function

        Private Function CellRect(r As Integer, c As TemplateCell) As Rectangle
            Return New Rectangle(c.X, HeadH + (r - topRow) * RecH + c.Line * tmpl.LineHeight, c.Width, tmpl.LineHeight)
        End Function

        Private Sub UpdateScroll()
            If vsb Is Nothing OrElse tmpl Is Nothing Then Return
            Dim v As Integer = VisibleCount()
            topRow = Math.Max(0, Math.Min(topRow, MRows.Count - v))
            vsb.Value = 0 : vsb.Maximum = Math.Max(0, MRows.Count - 1) : vsb.LargeChange = v : vsb.Value = topRow
            vsb.Visible = MRows.Count > v
        End Sub

        Private Sub ScrollTo(r As Integer)
            topRow = r : LoadEditor() : Invalidate()
        End Sub

        Private Sub EnsureVisible(r As Integer)
            Dim v As Integer = VisibleCount()
            If r < topRow Then topRow = r Else If r >= topRow + v Then topRow = r - v + 1
            UpdateScroll() : Invalidate()
        End Sub

        Private Function RowColor(r As Integer) As Color
            If Not MRows(r).BackColor.IsEmpty Then Return MRows(r).BackColor
            If AlternateMRowColor AndAlso MRowColorPattern IsNot Nothing AndAlso MRowColorPattern.Length > 0 Then Return MRowColorPattern(r Mod MRowColorPattern.Length)
            Return Color.White
        End Function

        Private Shared Function Shown(c As Cell) As String
            Return If(c.Def.Kind = "check", If(CInt(c.Value) <> 0, "[X]", "[ ]"), c.Text)
        End Function

        ' Puts the editor over the active cell (or out of sight when there is none).
        Private Sub LoadEditor()
            If ed Is Nothing OrElse tmpl Is Nothing Then Return
            If cur >= 0 AndAlso cur < MRows.Count AndAlso cur >= topRow AndAlso cur < topRow + VisibleCount() Then
                Dim c As Cell = Item(cur, curKey)
                ed.Bounds = CellRect(cur, c.Def)
                ed.ReadOnly = c.Def.Kind = "check"
                ed.Text = Shown(c)
                ed.BackColor = Color.FromArgb(255, 255, 200)
                If HighlightEditText Then ed.SelectAll() Else ed.Select(ed.TextLength, 0)
            Else
                ed.Bounds = New Rectangle(-300, -300, 100, 20)
            End If
        End Sub

        Friend Sub CellChanged(c As Cell)
            Dim a As Cell = Nothing
            If cur >= 0 AndAlso cur < MRows.Count AndAlso MRows(cur).Cells.TryGetValue(curKey, a) AndAlso a Is c Then LoadEditor()
            Invalidate()
        End Sub

        ' The editor's text goes into the active cell.
        Private Sub Commit()
            If cur < 0 OrElse cur >= MRows.Count Then Return
            Dim c As Cell = Item(cur, curKey)
            If c.Def.Kind <> "check" AndAlso ed.Text <> c.Text Then c.v = ed.Text : Invalidate()
        End Sub

        ' LeaveCell is raised while the old cell is still active; Cancel keeps it.
        Private Function MoveTo(r As Integer, key As String, st As MoveStatus) As Boolean
            If r = cur AndAlso key = curKey Then Return True
            If cur >= 0 AndAlso cur < MRows.Count Then
                Commit()
                Dim e As New MLeaveCellEventArgs(st)
                RaiseEvent LeaveCell(Me, e)
                If e.Cancel Then LoadEditor() : Return False
            End If
            If r < 0 OrElse r >= MRows.Count Then Return False
            cur = r : curKey = key
            EnsureVisible(r) : LoadEditor()
            RaiseEvent EnterEdit(Me, New MEnterEditEventArgs())
            Return True
        End Function

        Private Sub MoveBy(st As MoveStatus)
            Dim cells As List(Of TemplateCell) = tmpl.Cells, i As Integer = cells.IndexOf(tmpl.Find(curKey)), r As Integer = cur
            Select Case st
                Case MoveStatus.MoveCellToNext
                    i += 1 : If i >= cells.Count Then i = 0 : r += 1
                Case MoveStatus.MoveCellToPrevious
                    i -= 1 : If i < 0 Then i = cells.Count - 1 : r -= 1
                Case MoveStatus.MoveCellToNextRow
                    r += 1
                Case Else
                    r -= 1
            End Select
            If r >= 0 AndAlso r < MRows.Count Then MoveTo(r, cells(i).Key, st)
        End Sub

        Private Function StatusTo(r As Integer, key As String) As MoveStatus
            If r <> cur Then Return If(r > cur, MoveStatus.MoveCellToNextRow, MoveStatus.MoveCellToPreviousRow)
            Return If(tmpl.Cells.IndexOf(tmpl.Find(key)) < tmpl.Cells.IndexOf(tmpl.Find(curKey)), MoveStatus.MoveCellToPrevious, MoveStatus.MoveCellToNext)
        End Function

        Private Sub Toggle()
            Dim c As Cell = Item(cur, curKey)
            c.Value = If(CInt(c.Value) = 0, 1, 0)
        End Sub

        Private Sub EnsureActive()
            If cur < 0 AndAlso MRows.Count > 0 AndAlso tmpl.Cells.Count > 0 Then MoveTo(0, tmpl.Cells(0).Key, MoveStatus.MoveCellToNext)
        End Sub

        Protected Overrides Sub OnEnter(e As EventArgs)
            MyBase.OnEnter(e)
            EnsureActive()
            ed.Focus()
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            ed.Focus()
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            UpdateScroll() : LoadEditor() : Invalidate()
        End Sub

        ' Keys in the editor: CellNotify(EditKeyDown), then the grid's KeyDown (e.Handled stops
        ' here), then Shortcuts and the arrow/space rules.
        Private Sub EdKeyDown(sender As Object, e As KeyEventArgs)
            RaiseEvent CellNotify(Me, New MCellNotifyEventArgs(CellNotifyEvents.EditKeyDown))
            OnKeyDown(e)
            If e.Handled OrElse cur < 0 OrElse cur >= MRows.Count Then Return
            Dim acts() As Integer = Nothing
            If Not Shortcuts.Map.TryGetValue(e.KeyData, acts) Then
                If e.KeyData = Keys.Right AndAlso ExitOnArrows AndAlso ed.SelectionStart + ed.SelectionLength >= ed.TextLength Then acts = {1}
                If e.KeyData = Keys.Left AndAlso ExitOnArrows AndAlso ed.SelectionStart = 0 Then acts = {2}
                If e.KeyData = Keys.Space AndAlso Item(cur, curKey).Def.Kind = "check" Then Toggle() : e.Handled = True
            End If
            If acts Is Nothing OrElse acts.Length = 0 OrElse acts(0) < 1 Then Return
            ' No SuppressKeyPress and the move waits (BeginInvoke): under Mono, SendKeys queues all
            ' key downs of a string before the characters they produce.
            e.Handled = True
            BeginInvoke(New Action(Of Integer())(AddressOf RunActs), New Object() {acts})
        End Sub

        Private Sub RunActs(acts() As Integer)
            Dim st() As MoveStatus = {MoveStatus.MoveCellToNext, MoveStatus.MoveCellToPrevious, MoveStatus.MoveCellToPreviousRow, MoveStatus.MoveCellToNextRow}
            For Each a As Integer In acts
                If a >= 1 AndAlso a <= 4 AndAlso cur >= 0 AndAlso cur < MRows.Count Then MoveBy(st(a - 1))
            Next
        End Sub

        Private Sub EdKeyPress(sender As Object, e As KeyPressEventArgs)
            If cur < 0 OrElse cur >= MRows.Count Then e.Handled = True : Return
            Dim k As String = Item(cur, curKey).Def.Kind, ch As Char = e.KeyChar
            If ch = vbCr OrElse ch = vbTab Then e.Handled = True
            If Char.IsControl(ch) Then Return
            If (k = "number" AndAlso Not (Char.IsDigit(ch) OrElse ch = "-"c OrElse ch = "."c)) OrElse
               (k = "date" AndAlso Not (Char.IsDigit(ch) OrElse ch = "/"c)) Then e.Handled = True
        End Sub

        ' Clicks on the grid and on the editor (in grid coordinates) come here; MouseDown is
        ' raised first, DoubleClick after the click has moved the active cell.
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Dim y As Integer = e.Y - HeadH
            If y >= 0 AndAlso e.Button = MouseButtons.Left AndAlso topRow + y \ RecH < MRows.Count Then
                Dim r As Integer = topRow + y \ RecH, ln As Integer = (y Mod RecH) \ tmpl.LineHeight
                If e.X < tmpl.RowHeaderWidth Then
                    Dim k As String = If(curKey = "", tmpl.Cells(0).Key, curKey)
                    If MoveTo(r, k, StatusTo(r, k)) Then RaiseEvent CellNotify(Me, New MCellNotifyEventArgs(CellNotifyEvents.MRowHeader_Click))
                Else
                    Dim c As TemplateCell = tmpl.Cells.Find(Function(d) d.Line = ln AndAlso e.X >= d.X AndAlso e.X < d.X + d.Width)
                    If c IsNot Nothing AndAlso MoveTo(r, c.Key, StatusTo(r, c.Key)) AndAlso c.Kind = "check" Then Toggle()
                End If
            End If
            ed.Focus()
            Dim t As Long = Environment.TickCount
            If t - lastClick <= SystemInformation.DoubleClickTime AndAlso Math.Abs(e.X - lastPt.X) < 5 AndAlso Math.Abs(e.Y - lastPt.Y) < 5 Then
                lastClick = -1000000 : OnDoubleClick(EventArgs.Empty)
            Else
                lastClick = t : lastPt = e.Location
            End If
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics, mid As TextFormatFlags = TextFormatFlags.HorizontalCenter
            Box(g, New Rectangle(0, 0, tmpl.RowHeaderWidth, HeadH), SystemColors.Control, "", mid)
            For Each c As TemplateCell In tmpl.Cells
                Box(g, New Rectangle(c.X, c.Line * tmpl.HeaderHeight, c.Width, tmpl.HeaderHeight), SystemColors.Control, c.Caption, mid)
            Next
            For r As Integer = topRow To Math.Min(MRows.Count, topRow + VisibleCount() + 1) - 1
                Box(g, New Rectangle(0, HeadH + (r - topRow) * RecH, tmpl.RowHeaderWidth, RecH), SystemColors.Control, MRows(r).Caption, mid)
                For Each c As TemplateCell In tmpl.Cells
                    Box(g, CellRect(r, c), RowColor(r), Shown(MRows(r).GetCell(c.Key)),
                        If(c.Kind = "number", TextFormatFlags.Right, If(c.Kind = "check", mid, TextFormatFlags.Left)))
                Next
            Next
        End Sub

        Private Sub Box(g As Graphics, rc As Rectangle, back As Color, text As String, align As TextFormatFlags)
            Using b As New SolidBrush(back)
                g.FillRectangle(b, rc)
            End Using
            g.DrawRectangle(Pens.Gray, rc.X, rc.Y, rc.Width - 1, rc.Height - 1)
            TextRenderer.DrawText(g, text, Font, Rectangle.Inflate(rc, -2, 0), ForeColor, align Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis)
        End Sub
    End Class

End Namespace
