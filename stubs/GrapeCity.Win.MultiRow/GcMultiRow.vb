' Stand-in for the GrapeCity MultiRow grid: GcMultiRow draws every row as its template lays the cells
' out and edits numeric cells with a NumericUpDownEditingControl. Written from its callers
' (frmH0322WS), not the vendor's code.
Imports System.ComponentModel

Namespace GrapeCity.Win.MultiRow

    Public Structure CellPosition
        Public Sub New(rowIndex As Integer, cellName As String)
            Me.RowIndex = rowIndex : Me.CellName = cellName
        End Sub
        Public ReadOnly Property RowIndex As Integer
        Public ReadOnly Property CellName As String
    End Structure

    Public Class CellEventArgs
        Inherits EventArgs
        Public Sub New(rowIndex As Integer, cellName As String)
            Me.RowIndex = rowIndex : Me.CellName = cellName
        End Sub
        Public ReadOnly Property RowIndex As Integer
        Public ReadOnly Property CellName As String
    End Class

    Public Class CellValidatingEventArgs
        Inherits CancelEventArgs
        Public Sub New(rowIndex As Integer, cellName As String, formattedValue As Object)
            Me.RowIndex = rowIndex : Me.CellName = cellName : Me.FormattedValue = formattedValue
        End Sub
        Public ReadOnly Property RowIndex As Integer
        Public ReadOnly Property CellName As String
        Public ReadOnly Property FormattedValue As Object
    End Class

    Public Class EditingControlShowingEventArgs
        Inherits EventArgs
        Public Sub New(control As Control)
            Me.Control = control
        End Sub
        Public ReadOnly Property Control As Control
    End Class

    Public Class SelectionAction
        Private ReadOnly mRun As Action(Of GcMultiRow)
        Friend Sub New(run As Action(Of GcMultiRow))
            mRun = run
        End Sub
        Public Sub Execute(target As GcMultiRow)
            mRun(target)
        End Sub
    End Class

    Public NotInheritable Class SelectionActions
        Public Shared ReadOnly Property MoveToNextCell As New SelectionAction(Sub(g) g.MoveToNextCell())
        Public Shared ReadOnly Property MoveToFirstCell As New SelectionAction(Sub(g) g.MoveToFirstCell())
        Public Shared ReadOnly Property MoveToPreviousRow As New SelectionAction(Sub(g) g.MoveRow(-1))
    End Class

    Public Class ShortcutKeyManager
        Friend ReadOnly Actions As New Dictionary(Of Keys, SelectionAction)
        Public Sub Register(action As SelectionAction, key As Keys)
            Actions(key) = action
        End Sub
    End Class

    Public Class GcMultiRow
        Inherits UserControl

        Public Event CellEnter As EventHandler(Of CellEventArgs)
        Public Event CellContentClick As EventHandler(Of CellEventArgs)
        Public Event CellValidating As EventHandler(Of CellValidatingEventArgs)
        Public Event EditingControlShowing As EventHandler(Of EditingControlShowingEventArgs)

        Private mTemplate As Template
        Private ReadOnly mRows As New List(Of Row)
        Private mRow As Integer = -1            ' current cell: row, and index in the row's Cells
        Private mCell As Integer = -1
        Private mTop As Integer                 ' first row shown
        Private mEditing As Boolean             ' the editor is over the current cell
        Private mLoadedText As String           ' the editor's text before the user typed
        Private mValidating As Boolean
        Private ReadOnly mEditor As New NumericUpDownEditingControl With {.BorderStyle = BorderStyle.None, .Visible = False}
        Private ReadOnly mBar As New VScrollBar With {.Dock = DockStyle.Right}

        Public ReadOnly Property ShortcutKeyManager As New ShortcutKeyManager()
        ''' <summary>
        ''' EditMode is stored but never read. The editor opens as soon as a numeric cell is
        ''' entered, whereas EditOnKeystrokeOrShortcutKey in the library waits for a keystroke or
        ''' the shortcut key before editing begins.
        ''' </summary>
        Public Property EditMode As EditMode
        ''' <summary>
        ''' These four flags and ScrollBars are only stored, and nothing in this stub reads them.
        ''' The user can never add or delete rows, resize, or zoom, and the vertical bar is always
        ''' shown. In the library, these settings change how the grid behaves.
        ''' </summary>
        Public Property AllowUserToAddRows As Boolean
        Public Property AllowUserToDeleteRows As Boolean
        Public Property AllowUserToResize As Boolean
        Public Property AllowUserToZoom As Boolean
        Public Property ScrollBars As ScrollBars
        Public Property [ReadOnly] As Boolean

        Public Sub New()
            DoubleBuffered = True
            SetStyle(ControlStyles.Selectable, True)
            Controls.Add(mEditor)
            Controls.Add(mBar)
            AddHandler mBar.ValueChanged, Sub() ScrollTo(mBar.Value)
        End Sub

        Public Property Template As Template
            Get
                Return mTemplate
            End Get
            Set(value As Template)
                RowCount = 0
                mTemplate = value
                UpdateBar()
            End Set
        End Property

        ''' <summary>Setting it adds rows (cells cloned from the template's Row) or drops rows from the end.</summary>
        Public Property RowCount As Integer
            Get
                Return mRows.Count
            End Get
            Set(value As Integer)
                If mRow >= value Then
                    mRow = -1 : mCell = -1
                    HideEditor()
                End If
                If mRows.Count > value Then mRows.RemoveRange(value, mRows.Count - value)
                Do While mRows.Count < value
                    Dim r As New Row(mRows.Count) With {.Height = mTemplate.Row.Height, .Border = mTemplate.Row.Border}
                    r.Cells.AddRange(mTemplate.Row.Cells.Select(Function(c) c.Clone(Me)))
                    mRows.Add(r)
                Loop
                UpdateBar()
            End Set
        End Property

        ' The code changes cells and rows through Rows and Item, so each use repaints the grid.
        Public ReadOnly Property Rows As List(Of Row)
            Get
                Invalidate()
                Return mRows
            End Get
        End Property

        Default Public ReadOnly Property Item(rowIndex As Integer, cellName As String) As Cell
            Get
                Invalidate()
                Return mRows(rowIndex).Cells(CellIndex(cellName))
            End Get
        End Property

        Public ReadOnly Property CurrentRow As Row
            Get
                Return If(mRow < 0, Nothing, mRows(mRow))
            End Get
        End Property

        Public ReadOnly Property CurrentCell As Cell
            Get
                Return If(mRow < 0, Nothing, mRows(mRow).Cells(mCell))
            End Get
        End Property

        Public Property CurrentCellPosition As CellPosition
            Get
                Return New CellPosition(mRow, CurrentCell?.Name)
            End Get
            Set(value As CellPosition)
                MoveTo(value.RowIndex, CellIndex(value.CellName))
            End Set
        End Property

        ''' <summary>Stores the editor's typed value into the current cell.</summary>
        Public Sub EndEdit()
            If mEditing AndAlso mEditor.Text <> mLoadedText Then CurrentCell.Value = mEditor.Commit()
        End Sub

        Friend Sub CellValueChanged(c As Cell)
            Invalidate()
            If mEditing AndAlso c Is CurrentCell Then LoadEditor()
        End Sub

        Friend Sub MoveToNextCell()
            If LeaveCell() Then MoveForward(Math.Max(mRow, 0), TabOrder().IndexOf(mCell) + 1)
        End Sub

        Friend Sub MoveToFirstCell()
            If LeaveCell() Then MoveForward(0, 0)
        End Sub

        ''' <summary>Moves to the same cell in the nearest row up (delta -1) or down (+1) where it can be entered.</summary>
        Friend Sub MoveRow(delta As Integer)
            If mRow < 0 Then Exit Sub
            Dim r = mRow + delta
            Do While r >= 0 AndAlso r < mRows.Count AndAlso Not CanEnter(r, mCell)
                r += delta
            Loop
            MoveTo(r, mCell)
        End Sub

        ''' <summary>Enters the first cell, in TabIndex order, from place k of row r onward.</summary>
        Private Sub MoveForward(r As Integer, k As Integer)
            Dim order = TabOrder()
            For r = r To mRows.Count - 1
                For k = k To order.Count - 1
                    If mTemplate.Row.Cells(order(k)).TabStop AndAlso CanEnter(r, order(k)) Then
                        EnterCell(r, order(k))
                        Exit Sub
                    End If
                Next
                k = 0
            Next
        End Sub

        Private Function TabOrder() As List(Of Integer)
            Dim cells = mTemplate.Row.Cells
            Return Enumerable.Range(0, cells.Count).OrderBy(Function(i) cells(i).TabIndex).ToList()
        End Function

        Private Function CellIndex(cellName As String) As Integer
            Return mTemplate.Row.Cells.FindIndex(Function(c) c.Name = cellName)
        End Function

        Private Function CanEnter(r As Integer, i As Integer) As Boolean
            If r < 0 OrElse r >= mRows.Count OrElse i < 0 Then Return False
            Dim c = mRows(r).Cells(i)
            Return mRows(r).Selectable AndAlso c.Selectable AndAlso c.Visible
        End Function

        Private Sub MoveTo(r As Integer, i As Integer)
            If (r <> mRow OrElse i <> mCell) AndAlso CanEnter(r, i) AndAlso LeaveCell() Then EnterCell(r, i)
        End Sub

        ''' <summary>Raises CellValidating (FormattedValue: the typed text, else the value) and stores
        ''' the typed value unless cancelled. False keeps the user in the cell.</summary>
        Private Function LeaveCell() As Boolean
            If mRow < 0 OrElse mValidating Then Return True
            Dim c = CurrentCell
            Dim typed = mEditing AndAlso mEditor.Text <> mLoadedText
            Dim e As New CellValidatingEventArgs(mRow, c.Name, If(typed, mEditor.Text, Convert.ToString(c.Value)))
            mValidating = True
            Try
                RaiseEvent CellValidating(Me, e)
            Finally
                mValidating = False
            End Try
            If e.Cancel Then Return False
            EndEdit()
            Return True
        End Function

        Private Sub EnterCell(r As Integer, i As Integer)
            mRow = r : mCell = i
            ShowRow(r)
            Dim c = TryCast(CurrentCell, NumericUpDownCell)
            ' Only a NumericUpDownCell gets an editor in this stub. Cells of any other type can be
            ' entered and clicked but never typed into, while the library has editing controls for
            ' other cell types as well.
            If c IsNot Nothing AndAlso Not [ReadOnly] AndAlso Not c.ReadOnly Then
                mEditing = True
                LoadEditor()
                PlaceEditor()
                mEditor.Visible = True
                RaiseEvent EditingControlShowing(Me, New EditingControlShowingEventArgs(mEditor))
                If ContainsFocus Then mEditor.Focus()
                If c.HighlightText Then mEditor.Select(0, mEditor.Text.Length)
            Else
                HideEditor()
            End If
            Invalidate()
            RaiseEvent CellEnter(Me, New CellEventArgs(r, CurrentCell.Name))
        End Sub

        Private Sub LoadEditor()
            mEditor.Load(DirectCast(CurrentCell, NumericUpDownCell))
            mLoadedText = mEditor.Text
        End Sub

        Private Sub HideEditor()
            If Not mEditing Then Exit Sub
            mEditing = False
            If mEditor.ContainsFocus Then Focus()
            mEditor.Visible = False
        End Sub

        ' The editor sits inside the current cell's border; while its row is scrolled away it is
        ' moved off the grid.
        Private Sub PlaceEditor()
            If Not mEditing Then Exit Sub
            Dim b = CellBounds(mRow, CurrentCell)
            b.Inflate(-1, -1)
            If mRow < mTop OrElse mRow >= mTop + VisibleRows() Then b.X = -b.Width - 10
            mEditor.Bounds = b
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            If mEditing Then mEditor.Focus()
        End Sub

        ' Leaving the grid validates the current cell like leaving the cell does.
        Protected Overrides Sub OnValidating(e As CancelEventArgs)
            MyBase.OnValidating(e)
            If Not LeaveCell() Then e.Cancel = True
        End Sub

        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            Dim action As SelectionAction = Nothing
            If ShortcutKeyManager.Actions.TryGetValue(keyData, action) Then
                action.Execute(Me)
                Return True
            End If
            ' Besides the registered shortcuts, only Up and Down are handled here. Keys the
            ' library moves with by default, such as Left and Right, fall through to the base
            ' control.
            Select Case keyData
                Case Keys.Up : MoveRow(-1) : Return True
                Case Keys.Down : MoveRow(1) : Return True
            End Select
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If Not ContainsFocus Then Focus()
            If mTemplate Is Nothing OrElse e.Y < HeaderHeight() Then Exit Sub
            Dim r = mTop + (e.Y - HeaderHeight()) \ mTemplate.Row.Height
            If r >= mRows.Count Then Exit Sub
            Dim i = mRows(r).Cells.FindIndex(Function(c) c.Visible AndAlso CellBounds(r, c).Contains(e.Location))
            MoveTo(r, i)
            If r = mRow AndAlso i = mCell Then RaiseEvent CellContentClick(Me, New CellEventArgs(r, CurrentCell.Name))
        End Sub

        Private Function HeaderHeight() As Integer
            Return mTemplate.ColumnHeaders.Sum(Function(s) s.Height)
        End Function

        Private Function VisibleRows() As Integer
            Return Math.Max(1, (ClientSize.Height - HeaderHeight()) \ mTemplate.Row.Height)
        End Function

        Private Function RowTop(r As Integer) As Integer
            Return HeaderHeight() + (r - mTop) * mTemplate.Row.Height
        End Function

        Private Function CellBounds(r As Integer, c As Cell) As Rectangle
            Return New Rectangle(c.Location.X, RowTop(r) + c.Location.Y, c.Size.Width, c.Size.Height)
        End Function

        Private Sub UpdateBar()
            If mTemplate Is Nothing Then Exit Sub
            mBar.LargeChange = VisibleRows()
            mBar.Maximum = Math.Max(0, mRows.Count - 1)
            ScrollTo(mTop)
        End Sub

        Private Sub ScrollTo(top As Integer)
            mTop = Math.Max(0, Math.Min(top, mRows.Count - VisibleRows()))
            If mBar.Value <> mTop Then mBar.Value = mTop
            PlaceEditor()
            Invalidate()
        End Sub

        Private Sub ShowRow(r As Integer)
            If r < mTop Then
                ScrollTo(r)
            ElseIf r >= mTop + VisibleRows() Then
                ScrollTo(r - VisibleRows() + 1)
            End If
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            UpdateBar()
        End Sub

        ' Cells overlap in the template: the first added is on top (as with controls), so cells are
        ' painted last to first and hit-tested first to last.
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If mTemplate Is Nothing Then Exit Sub
            Dim y = 0
            For Each s In mTemplate.ColumnHeaders
                For Each c In Enumerable.Reverse(s.Cells)
                    PaintCell(e.Graphics, c, New Rectangle(c.Location.X, y + c.Location.Y, c.Size.Width, c.Size.Height), Nothing)
                Next
                y += s.Height
            Next
            For r = mTop To Math.Min(mRows.Count, mTop + VisibleRows() + 1) - 1
                For Each c In Enumerable.Reverse(mRows(r).Cells)
                    If c.Visible Then PaintCell(e.Graphics, c, CellBounds(r, c), mRows(r))
                Next
                mRows(r).Border?.Draw(e.Graphics, New Rectangle(0, RowTop(r), mTemplate.Width, mTemplate.Row.Height))
            Next
        End Sub

        ' A set row BackColor paints over the cells' colours; disabled cells and rows that cannot be
        ' selected take the Disabled colours when these are set.
        Private Sub PaintCell(g As Graphics, c As Cell, b As Rectangle, row As Row)
            Dim s = c.Style
            Dim dimmed = Not c.Enabled OrElse (row IsNot Nothing AndAlso Not row.Selectable)
            Dim back = If(row IsNot Nothing AndAlso Not row.BackColor.IsEmpty, row.BackColor, s.BackColor)
            If dimmed AndAlso Not s.DisabledBackColor.IsEmpty Then back = s.DisabledBackColor
            Dim fore = If(dimmed AndAlso Not s.DisabledForeColor.IsEmpty, s.DisabledForeColor, s.ForeColor)
            Using br As New SolidBrush(If(back.IsEmpty, SystemColors.Window, back))
                g.FillRectangle(br, b)
            End Using
            c.PaintContent(g, b, If(fore.IsEmpty, SystemColors.WindowText, fore), If(row Is Nothing, -1, row.Index))
            s.Border?.Draw(g, b)
            If row IsNot Nothing AndAlso c Is CurrentCell Then
                Using p As New Pen(SystemColors.Highlight, 2)
                    g.DrawRectangle(p, b.X + 1, b.Y + 1, b.Width - 2, b.Height - 2)
                End Using
            End If
        End Sub

    End Class

End Namespace
