Option Strict Off
Option Explicit On

''' <summary>画面の共通処理: 数値変換、端数処理、消費税、JAN・プリンター確認、カレンダー、メッセージ</summary>
Module modH0322Tool

    Public Const gstrMsg仕入先不一致 As String = "仕入先が異なる商品です。" & vbNewLine & "入力してよろしいですか？"
    Public Const gstrMsg商品未登録 As String = "商品マスターに登録がありません。"
    Public Const gstrMsg部門未登録 As String = "部門マスターに登録がありません。"
    Public Const gstrMsg税区分不正 As String = "税区分が正しくありません。"

    ''' <summary>"2026/12/15" や "1,234" の数値。空・数値でない・範囲外は 0</summary>
    Public Function fncCheck_CLng(ByVal objValue As Object) As Long
        Dim decValue As Decimal
        ' Slashes are removed before parsing, and NumberStyles.Number with the invariant culture
        ' accepts thousands commas and a decimal point, e.g. "1,234.6" parses to 1234.6.
        Dim strValue As String = Convert.ToString(objValue).Replace("/", "")
        If Not Decimal.TryParse(strValue, Globalization.NumberStyles.Number,
                                Globalization.CultureInfo.InvariantCulture, decValue) Then Return 0
        ' The range test comes before CLng so that an out-of-range value returns 0 instead of
        ' overflowing. CLng then rounds to even, so 2.5 gives 2 and 3.5 gives 4.
        If decValue < Long.MinValue OrElse decValue > Long.MaxValue Then Return 0
        Return CLng(decValue)
    End Function

    Public Function fncCheck_CInt(ByVal objValue As Object) As Integer
        Dim lngValue As Long = fncCheck_CLng(objValue)
        ' Long values outside the Integer range give 0 instead of overflowing.
        If lngValue < Integer.MinValue OrElse lngValue > Integer.MaxValue Then Return 0
        Return CInt(lngValue)
    End Function

    ''' <summary>小数 intDigits 桁に丸める。intMode 0:切捨て 1:四捨五入 2:切上げ (マイナスは絶対値で同じ扱い)</summary>
    Public Function fncRound(ByVal decValue As Decimal, ByVal intDigits As Integer, ByVal intMode As Integer) As Decimal
        ' The value is scaled so the digit to keep sits at the units place. Example with -1.235
        ' and 2 digits: the absolute value times 100 is 123.5. Mode 1 gives 124, so -1.24; mode 0
        ' gives 123, so -1.23; mode 2 gives 124, so -1.24.
        Dim decScale As Decimal = CDec(10 ^ intDigits)
        Dim decAbs As Decimal = Math.Abs(decValue) * decScale
        Select Case intMode
            Case 1 : decAbs = Math.Round(decAbs, MidpointRounding.AwayFromZero)
            Case 2 : decAbs = Math.Ceiling(decAbs)
            Case Else : decAbs = Math.Truncate(decAbs)
        End Select
        ' The sign is put back only after rounding, which makes negatives mirror positives; a zero
        ' input gives 0.
        Return Math.Sign(decValue) * decAbs / decScale
    End Function

    ''' <summary>税抜額 → 税込額 (日付・部門の税率、円未満は intHasu で端数処理)</summary>
    Public Function fncGet税込額(ByVal decKin As Decimal, ByVal intHasu As Integer, ByVal intBumon As Integer, ByVal intDate As Integer) As Decimal
        ' Example at a rate of 10: 105 becomes 115.5, which gives 115 with mode 0 and 116 with
        ' modes 1 and 2.
        Return fncRound(decKin * (100 + fncGetTax(intBumon, intDate)) / 100, 0, intHasu)
    End Function

    ''' <summary>税込額 → 税抜額 (日付・部門の税率、円未満は intHasu で端数処理)</summary>
    Public Function fncGet税抜額(ByVal decKin As Decimal, ByVal intHasu As Integer, ByVal intBumon As Integer, ByVal intDate As Integer) As Decimal
        ' Example at a rate of 10: 1000 becomes 909.09…, which gives 909 with modes 0 and 1 and
        ' 910 with mode 2.
        Return fncRound(decKin * 100 / (100 + fncGetTax(intBumon, intDate)), 0, intHasu)
    End Function

    Private Function fncGetTax(ByVal intBumon As Integer, ByVal intDate As Integer) As Decimal
        ' The rate is looked up for the company in gintIni会社 and is used as a percentage, so 10
        ' means 10%.
        Return gobjTaxmf.fncGetTAX(gintIni会社, intBumon, intDate)
    End Function

    ''' <summary>税区分の名称 0:外税 1:内税 2:非課税</summary>
    Public Function fncGetTaxName(ByVal intTaxKubn As Integer) As String
        Select Case intTaxKubn
            Case 0 : Return "外税"
            Case 1 : Return "内税"
            Case 2 : Return "非課税"
            Case Else : Return ""
        End Select
    End Function

    ''' <summary>Shift-JIS のバイト数 (半角 1、全角 2) で intByte までに切り詰める</summary>
    Public Function fncTrimByteSize(ByVal strText As String, ByVal intByte As Integer) As String
        Dim intLen As Integer = 0
        For i As Integer = 0 To Len(strText) - 1
            Dim ch As Char = strText(i)
            ' Characters up to U+007F and half-width katakana count as 1 byte, everything else as
            ' 2. Example: "ｱｲ漢" with intByte 3 reaches 1, 2, then 4, so it returns "ｱｲ". A 2-byte
            ' character that would cross the limit is dropped whole.
            intLen += If(ch <= ChrW(&H7F) OrElse (ch >= ChrW(&HFF61) AndAlso ch <= ChrW(&HFF9F)), 1, 2)
            If intLen > intByte Then Return strText.Substring(0, i)
        Next
        Return strText
    End Function

    ''' <summary>
    ''' JAN になり得るか: 13 桁以内の数字で、8 桁・13 桁はチェックデジットが合うこと。0 = OK、-1 = NG (blnNoMsg が False ならメッセージを出す)
    ''' </summary>
    Public Function fncCheckJAN_Tool(ByVal strJAN As String, ByVal blnNoMsg As Boolean) As Integer
        Dim strMsg As String = ""
        ' The pattern rejects an empty string and any non-digit. Lengths other than 8 or 13 pass
        ' without a check-digit test.
        If Not Text.RegularExpressions.Regex.IsMatch(strJAN, "^[0-9]{1,13}$") Then
            strMsg = "JANコードは13桁以内の数字で入力して下さい。"
        ElseIf strJAN.Length = 8 OrElse strJAN.Length = 13 Then
            ' チェックデジット: 右から (チェックデジットを除き) 奇数桁 ×3、偶数桁 ×1 の和を 10 の倍数に補う数
            Dim intSum As Integer = 0
            For i As Integer = 0 To strJAN.Length - 2
                ' i = 0 is the digit just left of the check digit and gets weight 3. For
                ' "49123456" the products are 15, 4, 9, 2, 3, 9 and 12, summing to 54. (10 - 4)
                ' Mod 10 = 6 matches the last digit, and the outer Mod 10 turns a sum ending in 0
                ' into 0 instead of 10.
                intSum += CInt(strJAN.Substring(strJAN.Length - 2 - i, 1)) * If(i Mod 2 = 0, 3, 1)
            Next
            If (10 - intSum Mod 10) Mod 10 <> CInt(strJAN.Substring(strJAN.Length - 1)) Then
                strMsg = "JANコードのチェックデジットが正しくありません。"
            End If
        End If
        If strMsg = "" Then Return 0
        If blnNoMsg = False Then MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Return -1
    End Function

    ''' <summary>プリンター欄の表示: 名前 (空なら通常使うプリンター) がインストール済ならその名前、無ければその旨</summary>
    Public Function fncCheckPrinter(ByVal strName As String) As String
        ' A new PrinterSettings starts with the default printer's name. The match below ignores
        ' case and returns the installed spelling.
        If strName = "" Then strName = New Drawing.Printing.PrinterSettings().PrinterName
        For Each strPrinter As String In Drawing.Printing.PrinterSettings.InstalledPrinters
            If String.Compare(strPrinter, strName, True) = 0 Then Return strPrinter
        Next
        Return "プリンターが見つかりません"
    End Function

    ''' <summary>カレンダーで日付を選ぶ。選んだら yyyy/MM/dd で欄に入れて True</summary>
    Public Function subShowCalendar(ByVal ctlDate As Control) As Boolean
        Dim dtmDate As Date
        Using frm As New Form, cal As New MonthCalendar
            ' Only one day can be selected, so SelectionStart is the chosen date.
            cal.MaxSelectionCount = 1
            ' Mono の MonthCalendar は日本語フォントだと日付を描かないので、欧文フォントにする
            cal.Font = New Font("DejaVu Sans", 8)
            ' fncCheck_CInt removes the slashes, so "2026/12/15" becomes 20261215. Text that is
            ' not a valid yyyyMMdd date leaves the calendar on its default date.
            If Date.TryParseExact(fncCheck_CInt(ctlDate.Text).ToString("00000000"), "yyyyMMdd", Nothing,
                                  Globalization.DateTimeStyles.None, dtmDate) Then cal.SetDate(dtmDate)
            ' Choosing a date or pressing Enter closes the form with OK, and Escape cancels.
            ' KeyPreview lets the form see these keys before the calendar does.
            AddHandler cal.DateSelected, Sub() frm.DialogResult = DialogResult.OK
            AddHandler frm.KeyDown, Sub(sender As Object, e As KeyEventArgs)
                                        If e.KeyCode = Keys.Enter Then frm.DialogResult = DialogResult.OK
                                        If e.KeyCode = Keys.Escape Then frm.DialogResult = DialogResult.Cancel
                                    End Sub
            frm.KeyPreview = True
            frm.Text = "日付選択"
            frm.FormBorderStyle = FormBorderStyle.FixedToolWindow
            frm.StartPosition = FormStartPosition.CenterParent
            frm.ShowInTaskbar = False
            frm.Controls.Add(cal)
            frm.ClientSize = cal.Size
            ' Any close other than OK, such as Escape or the close box, returns False and leaves
            ' the field's text unchanged.
            If frm.ShowDialog(ctlDate.FindForm()) <> DialogResult.OK Then Return False
            ctlDate.Text = cal.SelectionStart.ToString("yyyy/MM/dd")
        End Using
        Return True
    End Function

End Module
