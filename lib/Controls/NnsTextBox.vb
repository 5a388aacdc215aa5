Namespace NnsTextBox
    ''' <summary>
    ''' TextBox with input mode (text / number / date), range check on leaving, display format,
    ''' select-all on entry and Enter to the next control.
    ''' </summary>
    Public Class NnsTextBox
        Inherits TextBox

        Public Enum CHAR_MODE As Short
            全角ひら = 0
        End Enum

        Public Enum USE_MODE As Short
            文字 = 0
            数値 = 1
            日付 = 2
        End Enum

        ''' <summary>False switches the exit check off for every box (the form does so while F1, F3, F13 run).</summary>
        Public Shared NnsExitCheckSh As Boolean = True

        Public Property NnsMode As USE_MODE = USE_MODE.文字
        Public Property NnsCharMode As CHAR_MODE = CHAR_MODE.全角ひら
        Public Property NnsFormat As String = ""
        Public Property NnsDecimal As Short = 0
        Public Property NnsMaxValue As Decimal = 99999999D
        Public Property NnsMinValue As Decimal = 0D
        Public Property NnsMsg As String = ""
        Public Property NnsNextFocus As Boolean = True
        Public Property NnsSelAll As Boolean = True
        Public Property NnsDefault As String = ""
        Public Property NnsExitCheck As Boolean = True
        Public Property NnsErrValue As Boolean = False
        Public Property NnsMaxByte As Short = 32767
        Public Property NnsOnlyChar As String = ""
        Public Property Nnsﾏｲﾅｽ As Boolean = False

        Private mblnSelOnClick As Boolean

        ''' <summary>The text without the format's separators ("2026/12/15" → "20261215").</summary>
        Private Function RawText() As String
            ' Trims, then drops "," and "/" so a value shown through NnsFormat parses again as
            ' bare digits, e.g. "1,234" becomes "1234".
            Return Text.Trim.Replace(",", "").Replace("/", "")
        End Function

        Protected Overrides Sub OnEnter(e As EventArgs)
            ' On entry the formatted display is swapped back to bare digits for editing; fncCheck
            ' puts the format back when the box is left.
            If NnsFormat <> "" Then Text = RawText()
            ' The flag lets the first mouse-up after entry redo the selection that the click's
            ' caret placement would otherwise undo.
            If NnsSelAll Then SelectAll() : mblnSelOnClick = True
            MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            ' Entry by a click: the click has placed the caret, select again.
            If mblnSelOnClick AndAlso SelectionLength = 0 Then SelectAll()
            ' Cleared after one mouse-up, so later clicks inside the box place the caret normally.
            mblnSelOnClick = False
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            Dim c As Char = e.KeyChar
            ' Control characters such as Backspace are never filtered, so editing keys always pass
            ' in every mode.
            If Not Char.IsControl(c) Then
                Select Case NnsMode
                    Case USE_MODE.数値
                        ' Only the character set is checked here, not the position or number of
                        ' "-" and "."; a malformed number is caught by the parse in fncCheck on
                        ' leaving.
                        If Not (Char.IsDigit(c) OrElse (c = "-"c AndAlso Nnsﾏｲﾅｽ) OrElse (c = "."c AndAlso NnsDecimal > 0)) Then e.Handled = True
                    Case USE_MODE.日付
                        If Not (Char.IsDigit(c) OrElse c = "/"c) Then e.Handled = True
                    Case Else
                        ' Measures the text as it would be once the key replaces the selection;
                        ' e.g. with NnsMaxByte 4, "あい" present (4 bytes) and nothing selected, any
                        ' further character is refused.
                        If ByteCount(Text.Remove(SelectionStart, SelectionLength) & c) > NnsMaxByte Then e.Handled = True
                End Select
                ' NnsOnlyChar narrows further whatever the mode allowed, in every mode.
                If NnsOnlyChar <> "" AndAlso NnsOnlyChar.IndexOf(c) < 0 Then e.Handled = True
            End If
            MyBase.OnKeyPress(e)
        End Sub

        ''' <summary>Shift-JIS byte length: ASCII and half-width kana 1, others 2.</summary>
        Private Shared Function ByteCount(s As String) As Integer
            Dim n As Integer = 0
            For Each c As Char In s
                ' Example: "Aｱあ" counts 1 + 1 + 2 = 4.
                n += If(AscW(c) < &H80 OrElse (AscW(c) >= &HFF61 AndAlso AscW(c) <= &HFF9F), 1, 2)
            Next
            Return n
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            ' The form's own KeyDown handlers run first (KeyPreview, then the KeyDown event).
            MyBase.OnKeyDown(e)
            ' The form's handlers run first and may already have moved the focus, so Enter moves
            ' on only if this box still has it.
            If e.KeyCode = Keys.Enter AndAlso NnsNextFocus AndAlso Focused Then
                ' Stops the Enter character from reaching OnKeyPress once the focus has been
                ' moved.
                e.SuppressKeyPress = True
                Dim frm As Form = FindForm()
                ' Forward, tab stops only, into nested containers, wrapping past the last control.
                If frm IsNot Nothing Then frm.SelectNextControl(Me, True, True, True, True)
            End If
        End Sub

        Protected Overrides Sub OnValidating(e As System.ComponentModel.CancelEventArgs)
            ' The check needs the box's own flag and the shared flag, and is skipped for read-only
            ' boxes.
            If NnsExitCheck AndAlso NnsExitCheckSh AndAlso Not Me.ReadOnly Then
                NnsErrValue = Not fncCheck()
                If NnsErrValue Then
                    MessageBox.Show(If(NnsMsg = "", "入力の値が正しくありません", NnsMsg), "確認",
                                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ' Cancel keeps the focus in this box, and the selection lets retyping replace
                    ' the bad value.
                    e.Cancel = True
                    SelectAll()
                End If
            Else
                NnsErrValue = False
                ' Run only for its side effects, the default and the format; if the value is
                ' invalid it returns early and the text stays as typed.
                If NnsFormat <> "" Then Call fncCheck()
            End If
            MyBase.OnValidating(e)
        End Sub

        ''' <summary>Puts the default into an empty box, checks mode and range, shows the value in NnsFormat.</summary>
        Private Function fncCheck() As Boolean
            ' The default fills only an empty box; if the default is empty too, the next line
            ' accepts the empty box.
            If Text.Trim = "" Then Text = NnsDefault
            If Text.Trim = "" OrElse NnsMode = USE_MODE.文字 Then Return True
            Dim strRaw As String = RawText()
            Dim decVal As Decimal
            ' A date also goes through here, e.g. "20261215" becomes 20261215, so the range check
            ' compares it as a number; the default maximum 99999999 admits any 8-digit date.
            If Not Decimal.TryParse(strRaw, Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture, decVal) Then Return False
            ' A number is not enough for a date: "20260231" parses as a decimal but is rejected
            ' here as no real calendar day.
            If NnsMode = USE_MODE.日付 AndAlso Not Date.TryParseExact(strRaw, "yyyyMMdd",
                    Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, Nothing) Then Return False
            If decVal < NnsMinValue OrElse decVal > NnsMaxValue Then Return False
            ' Example: NnsDecimal 0, NnsFormat "#,##0", "1234.6" becomes 1235 and is shown as
            ' "1,235"; Math.Round rounds exact midpoints to even by default.
            If NnsFormat <> "" Then Text = Math.Round(decVal, NnsDecimal).ToString(NnsFormat)
            Return True
        End Function
    End Class
End Namespace
