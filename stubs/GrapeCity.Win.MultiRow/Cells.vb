' Stand-in for the GrapeCity MultiRow grid: cell types and the numeric editing control,
' written from their callers (Template_H0322WS, frmH0322WS), not the vendor's code.
Namespace GrapeCity.Win.MultiRow

    Public Class Cell
        Private mValue As Object
        Friend Owner As GcMultiRow

        Public Property Name As String
        Public Property Location As Point
        Public Property Size As Size
        Public Property Style As New CellStyle()
        Public Property TabIndex As Integer
        Public Property TabStop As Boolean = True
        Public Property Visible As Boolean = True
        Public Property Selectable As Boolean = True
        Public Property Enabled As Boolean = True
        Public Property [ReadOnly] As Boolean

        Public Property Value As Object
            Get
                Return mValue
            End Get
            Set(value As Object)
                mValue = value
                If Owner IsNot Nothing Then Owner.CellValueChanged(Me)
            End Set
        End Property

        Friend Function Clone(grid As GcMultiRow) As Cell
            Dim c = DirectCast(MemberwiseClone(), Cell)
            c.Style = Style.Clone()
            c.Owner = grid
            Return c
        End Function

        Friend Overridable Function DisplayText(rowIndex As Integer) As String
            Return Convert.ToString(mValue)
        End Function

        Friend Overridable Sub PaintContent(g As Graphics, r As Rectangle, fore As Color, rowIndex As Integer)
            Dim flags = TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis
            Select Case Style.TextAlign
                Case MultiRowContentAlignment.MiddleCenter : flags = flags Or TextFormatFlags.HorizontalCenter
                Case MultiRowContentAlignment.MiddleRight : flags = flags Or TextFormatFlags.Right
            End Select
            TextRenderer.DrawText(g, DisplayText(rowIndex), If(Style.Font, Control.DefaultFont), r, fore, flags)
        End Sub
    End Class

    Public Class LabelCell
        Inherits Cell
    End Class

    Public Class ColumnHeaderCell
        Inherits Cell
        Public Sub New()
            Selectable = False
        End Sub
        Public Property FlatStyle As FlatStyle
        Public Property HoverDirection As HoverDirection
        Public Property SelectionMode As MultiRowSelectionMode
        Public Property ResizeMode As ResizeMode
    End Class

    ''' <summary>Shows the row number through ValueFormat ("%1%" is the 1-based row number).</summary>
    Public Class RowHeaderCell
        Inherits Cell
        Public Sub New()
            Selectable = False
        End Sub
        Public Property ShowIndicator As Boolean = True
        Public Property ValueFormat As String = ""

        Friend Overrides Function DisplayText(rowIndex As Integer) As String
            Return ValueFormat.Replace("%1%", (rowIndex + 1).ToString())
        End Function
    End Class

    Public Class CheckBoxCell
        Inherits Cell
        Public Property CheckAlign As ContentAlignment
        Public Property Text As String

        ''' <summary>
        ''' This always centres a bare 13-pixel box and draws neither Text nor honours CheckAlign.
        ''' MultiRow's CheckBoxCell places the box by CheckAlign beside its Text.
        ''' </summary>
        Friend Overrides Sub PaintContent(g As Graphics, r As Rectangle, fore As Color, rowIndex As Integer)
            Dim checked = IsNumeric(Value) AndAlso CDec(Value) <> 0
            ControlPaint.DrawCheckBox(g, r.X + (r.Width - 13) \ 2, r.Y + (r.Height - 13) \ 2, 13, 13,
                                      If(checked, ButtonState.Checked, ButtonState.Normal) Or ButtonState.Flat)
        End Sub
    End Class

    Public Class NumericUpDownCell
        Inherits Cell
        Public Property Minimum As Decimal = 0D
        Public Property Maximum As Decimal = 100D
        Public Property DecimalPlaces As Integer
        Public Property ThousandsSeparator As Boolean
        Public Property Increment As Decimal = 1D
        Public Property HighlightText As Boolean
        Public Property InterceptArrowKeys As Boolean = True
        Public Property ShowSpinButton As CellButtonVisibility
        Public Property ShowSpinButtonInEditState As Boolean = True

        ''' <summary>
        ''' Outside editing only the number is drawn. ShowSpinButton is ignored, so no spin buttons
        ''' appear there, whereas MultiRow can show them at all times.
        ''' </summary>
        Friend Overrides Function DisplayText(rowIndex As Integer) As String
            If Not IsNumeric(Value) Then Return ""
            Return CDec(Value).ToString(If(ThousandsSeparator, "N", "F") & DecimalPlaces)
        End Function
    End Class

    ''' <summary>The editor shown over the current NumericUpDownCell. It edits without thousands
    ''' separators, so its Text is the plain number that CellValidating hands on.</summary>
    Public Class NumericUpDownEditingControl
        Inherits NumericUpDown

        ' Mono's NumericUpDown does not pass a double-click on its text on.
        Public Sub New()
            For Each part As Control In Controls
                If TypeOf part Is TextBox Then AddHandler part.DoubleClick, Sub() OnDoubleClick(EventArgs.Empty)
            Next
        End Sub

        ''' <summary>
        ''' Increment, HighlightText and InterceptArrowKeys are not copied, so the arrow keys step
        ''' by NumericUpDown's default of 1 whatever the cell's Increment, unlike MultiRow's cell.
        ''' </summary>
        Friend Sub Load(c As NumericUpDownCell)
            Minimum = c.Minimum
            Maximum = c.Maximum
            DecimalPlaces = c.DecimalPlaces
            Font = If(c.Style.Font, Control.DefaultFont)
            For Each part As Control In Controls     ' the spin buttons are the part that is no TextBox
                If TypeOf part IsNot TextBox Then part.Visible = c.ShowSpinButtonInEditState
            Next
            TextAlign = If(c.Style.TextAlign = MultiRowContentAlignment.MiddleRight, HorizontalAlignment.Right, HorizontalAlignment.Left)
            Dim v = If(IsNumeric(c.Value), CDec(c.Value), 0D)
            UserEdit = False    ' drops text typed and not taken
            Value = Math.Min(Maximum, Math.Max(Minimum, v))
            UpdateEditText()
        End Sub

        ''' <summary>Takes the typed text into Value (clamped to Minimum..Maximum).</summary>
        Friend Function Commit() As Decimal
            ValidateEditText()
            Return Value
        End Function
    End Class

End Namespace
