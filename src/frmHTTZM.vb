' Lookup dialog that lists slips from the HTTZM table, one row per S_DATE and SEQ pair, within a
' date range, and lets the user pick one. Load resets the four public result fields and fills a
' default range, and Shown runs the first query. The search button or F11 reruns it. Choosing a
' row through the SEL column, Enter or a double-click copies TENPO, S_DATE, SEQ and DENP into
' those fields and closes the form, so all four stay zero when the form closes without a choice.
' The DISP column opens a detail dialog for the row instead.
Imports System.Windows.Forms
Imports GrapeCity.Win.MultiRow
Public Class frmHTTZM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The four Out fields carry the chosen row's keys out of the form; zero means nothing was
    ''' chosen.
    ''' </summary>
    Public gintOutTenpo As Integer = 0                                              'Out 店舗
    Public gintOutS_Date As Integer = 0                                              'Out 処理日
    Public gintOutSeq As Integer = 0                                              'Out SEQ
    Public gintOutDenp As Integer = 0                                              'Out 伝票
    Public Sub New()
        MyBase.New()

        InitializeComponent()


        ' KeyPreview lets the form's KeyDown handler see F1 and F11 even while the grid has focus.
        With Me
            .MaximizeBox = False
            .MinimizeBox = False
            .ControlBox = True
            .StartPosition = FormStartPosition.CenterParent
            .KeyPreview = True
            .FormBorderStyle = FormBorderStyle.FixedToolWindow
            .Text = " "

        End With


    End Sub
    Public Sub New(ByVal strHinban As String _
                     , ByVal dtbSyohn As DataTable)

        ' Runs the base setup first, then makes the grid read-only with single full-row selection
        ' and only the columns defined in the designer.
        Me.New()

        With dgvHTTZM
            .AllowUserToAddRows = False
            .AllowUserToResizeColumns = False
            .AllowUserToResizeRows = False
            .AllowUserToResizeRows = False
            .AllowUserToResizeColumns = False
            .AutoGenerateColumns = False
            .MultiSelect = False
            .ReadOnly = True
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect

        End With


    End Sub

    Private Sub frmHTTZM_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        gintOutTenpo = 0
        gintOutS_Date = 0
        gintOutSeq = 0
        gintOutDenp = 0

        ' The default range runs from one month before today to today.
        txtS_DateFrom.Text = Today.AddMonths(-1).ToShortDateString
        txtS_DateTo.Text = Today.ToShortDateString

    End Sub

    ''' <summary>
    ''' The first search runs only once the form is on screen, after Load has filled the date boxes.
    ''' </summary>
    Private Sub frmHTTZM_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown


        '初期処理データ表示
        Call GetDispHTTZM()
        dgvHTTZM.Focus()

    End Sub

    Private Sub frmHTTZM_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
    End Sub

    Private Sub frmHTTZM_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        Select Case e.KeyCode

            ' F1 closes the form without changing the result fields.
            Case Keys.F1
                Call Me.Close()

            Case Keys.F11
                Call btn検索_Click(sender, e)

        End Select
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

        Call Me.Close()

    End Sub


    Private Sub dgvHTTZM_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvHTTZM.CellContentClick


        ' SEL and DISP are grid columns, matched by their index.
        If e.ColumnIndex = SEL.Index Then
            '伝票選択
            gintOutTenpo = dgvHTTZM.CurrentRow.Cells("TENPO").Value
            gintOutS_Date = dgvHTTZM.CurrentRow.Cells("S_DATE").Value
            gintOutSeq = dgvHTTZM.CurrentRow.Cells("SEQ").Value
            gintOutDenp = dgvHTTZM.CurrentRow.Cells("DENP").Value
            Call Me.Close()
        ElseIf e.ColumnIndex = DISP.Index Then
            '明細表示
            Dim frmMeisai As New frmHTTZM_Meisai
            With frmMeisai
                .lblTenpo.Text = dgvHTTZM.CurrentRow.Cells("TENPO").Value.ToString
                ' S_DATE is held as an eight-digit integer, so the format mask turns 12345678 into
                ' "1234/56/78".
                .lblS_DATE.Text = CInt(dgvHTTZM.CurrentRow.Cells("S_DATE").Value).ToString("0000/00/00")
                .lblSEQ.Text = dgvHTTZM.CurrentRow.Cells("SEQ").Value.ToString
                .lblDenp.Text = dgvHTTZM.CurrentRow.Cells("DENP").Value.ToString
                .lblHtNum.Text = dgvHTTZM.CurrentRow.Cells("HTNO").Value.ToString
            End With
            frmMeisai.ShowDialog()
            ' Redraws this form after the modal detail dialog closes.
            Me.Refresh()
        End If

    End Sub

    Private Sub dgvHTTZM_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvHTTZM.KeyDown


        ' Enter selects only when a current row exists.
        If e.KeyCode = Keys.Enter And dgvHTTZM.CurrentRow IsNot Nothing Then
            gintOutTenpo = dgvHTTZM.CurrentRow.Cells("TENPO").Value
            gintOutS_Date = dgvHTTZM.CurrentRow.Cells("S_DATE").Value
            gintOutSeq = dgvHTTZM.CurrentRow.Cells("SEQ").Value
            gintOutDenp = dgvHTTZM.CurrentRow.Cells("DENP").Value
            Call Me.Close()
        End If

    End Sub

    Private Sub btn検索_Click(sender As Object, e As EventArgs) Handles btn検索.Click
        Call GetDispHTTZM()

    End Sub

    Private Sub dgvHTTZM_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvHTTZM.CellDoubleClick

        ' A double-click on the column header gives RowIndex -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        gintOutTenpo = dgvHTTZM.CurrentRow.Cells("TENPO").Value
        gintOutS_Date = dgvHTTZM.CurrentRow.Cells("S_DATE").Value
        gintOutSeq = dgvHTTZM.CurrentRow.Cells("SEQ").Value
        gintOutDenp = dgvHTTZM.CurrentRow.Cells("DENP").Value
        Call Me.Close()

    End Sub

    ''' <summary>
    ''' Builds and runs the slip query, then binds the result to the grid in place of any earlier
    ''' result.
    ''' </summary>
    Private Function GetDispHTTZM() As Integer

        Dim wstrSQL As String = ""
        Dim wdtbHTTZM As New DataTable
        Dim wintRet As Integer
        Dim intRecord As Integer             '取得レコード件数
        Dim wintS_DateFrom As Integer
        Dim wintS_DateTo As Integer

        ' Both text boxes go through fncCheck_CInt so the range can be compared with the integer
        ' S_Date column.
        wintS_DateFrom = fncCheck_CInt(txtS_DateFrom.Text)
        wintS_DateTo = fncCheck_CInt(txtS_DateTo.Text)

        wstrSQL = wstrSQL + " select "
        wstrSQL = wstrSQL + "  nvl(S_DATE   , 0)  as S_DATE "
        wstrSQL = wstrSQL + " ,nvl(SEQ      , 0)  as SEQ  "
        ' Grouping by S_DATE and SEQ collapses detail lines into one row, so the other columns
        ' take their MAX, with NULL treated as 0.
        wstrSQL = wstrSQL + " ,max(nvl(TENPO, 0)) as TENPO  "
        wstrSQL = wstrSQL + " ,max(nvl(DENP,  0)) as DENP  "
        wstrSQL = wstrSQL + " ,max(nvl(HTNO,  0)) as HTNO "
        wstrSQL = wstrSQL + " from HTTZM "
        wstrSQL = wstrSQL + " where KAISYA = " + gintIni会社.ToString
        wstrSQL = wstrSQL + "  and KUBN = 1"
        wstrSQL = wstrSQL + "  and KOSI = 0"
        ' BETWEEN includes both ends of the range.
        wstrSQL = wstrSQL + "  and S_Date between " + wintS_DateFrom.ToString + " and " + wintS_DateTo.ToString
        wstrSQL = wstrSQL + " group by S_DATE, SEQ"
        ' Newest slips come first.
        wstrSQL = wstrSQL + " order by S_DATE desc, SEQ desc"

        '取得件数の取得
        intRecord = gobjSITZ.FncSQL_DataTable_EXEC(wstrSQL, wdtbHTTZM)

        With Me
            dgvHTTZM.DataSource = wdtbHTTZM
            dgvHTTZM.Refresh()
        End With


        Return wintRet

    End Function

End Class
