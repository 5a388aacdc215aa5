' Shows, in a read-only grid, the detail lines of one record picked by the date, store and
' sequence labels, with each line's item name, and loads them when the form first appears. The
' constructor with arguments first runs the default one, which builds the controls, then sets up
' the grid. F1, matched through the Input alias, or the exit button closes the form.
Imports Input = cntFKey.Key                 'only keydown

Public Class frmHTTZM_Meisai

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        '--------------------------------------------ёPROCESS_START
        'フォームの初期値

        With Me
            .MaximizeBox = False            '最大化を無効
            .MinimizeBox = False            '最小化を無効
            .ControlBox = True              '閉じるボタンを有効
            .StartPosition = FormStartPosition.CenterParent    '画面中央表示
            ' Trueにする
            .KeyPreview = True
            .FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow
            .Text = " "
        End With

    End Sub

    Public Sub New(ByVal strHinban As String, ByVal dtbSyohn As DataTable)

        ' Must run first so that InitializeComponent has created dgvHTTZM before it is configured.
        Call Me.New()

        With dgvHTTZM
            .AllowUserToAddRows = False
            .AllowUserToResizeColumns = False
            .AllowUserToResizeRows = False
            .AllowUserToResizeRows = False
            .AllowUserToResizeColumns = False
            ' Only the columns defined on the grid are shown, not one per query column.
            .AutoGenerateColumns = False
            .MultiSelect = False
            .ReadOnly = True
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
        End With

    End Sub

    Private Sub frmHTTZM_Meisai_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' Loads the details with kubun 1.
        Call GetDispHTTZM(1)

    End Sub

#Region " コントロールイベント "

    Private Sub frmHTTZM_Meisai_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            Case Input.F1
                Me.Close()
        End Select

    End Sub
#End Region

#Region " ボタンイベント "

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click

        Me.Close()

    End Sub

#End Region

#Region " 画面制御 "

    Private Function GetDispHTTZM(ByVal intKUBN As Integer) As Integer

        '戻り値      0:正常       9:エラー
        '--------------------------------------------ёPROCESS_START
        Dim strSQL As String = ""
        Dim dtbHTTZM As New DataTable
        Dim intRet As Integer
        Dim intExecCount As Integer

        Dim intS_DATE As Integer
        Dim intTenpo As Integer
        Dim intSEQ As Integer

        '入力値

        intS_DATE = fncCheck_CInt(Me.lblS_DATE.Text)
        ' CInt raises an exception if the label text is not numeric.
        intTenpo = CInt(Me.lblTenpo.Text)
        intSEQ = CInt(Me.lblSEQ.Text)

        '明細の取得
        strSQL = strSQL & " select "
        strSQL = strSQL & "  nvl(A.JAN   , 0)  as JAN "
        strSQL = strSQL & " ,nvl(B.NM  , ' ')  as NM    "
        strSQL = strSQL & " ,nvl(A.KOSU  , 0)  as KOSU  "
        strSQL = strSQL & " from HTTZM A, SYOHN B "

        ' The values are integers, so they are joined into the SQL text without quotes.
        strSQL = strSQL & " where A.KAISYA = " & gintIni会社.ToString
        strSQL = strSQL & "   and A.TENPO = " & intTenpo
        strSQL = strSQL & "   and A.S_DATE = " & intS_DATE
        strSQL = strSQL & "   and A.SEQ = " & intSEQ
        strSQL = strSQL & "   and A.KUBN = " & intKUBN
        strSQL = strSQL & "   and A.KOSI = 0"
        ' The (+) outer joins keep detail lines that have no matching item, and nvl then gives
        ' them an NM of ' '.
        strSQL = strSQL & "   and A.KAISYA = B.KAISYA(+)"
        strSQL = strSQL & "   and A.JAN = B.CD(+) "
        ' When the lock flag is 1, names come from SYOHN rows with TENPO 0 and not from the
        ' detail's own store.
        If gintSyohnTenpoLock = 1 Then
            strSQL = strSQL & "  and 0 = B.TENPO(+)"
        Else
            strSQL = strSQL & "  and A.TENPO  = B.TENPO(+)"
        End If
        strSQL = strSQL & " order by A.GYO"

        intExecCount = gobjSITZ.FncSQL_DataTable_EXEC(strSQL, dtbHTTZM)

        Me.dgvHTTZM.DataSource = dtbHTTZM
        Me.dgvHTTZM.Refresh()


        ' intRet keeps its default, so the result is 0.
        Return intRet
        '--------------------------------------------ёPROCESS_END
    End Function

#End Region


End Class
