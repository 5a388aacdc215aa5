Option Strict Off
Option Explicit On

Namespace frmMASTER_GET

    ''' <summary>
    ''' 検索ダイアログ共通: 上に条件欄 (pnlCond)、一覧 (grdList)、下に 検索/選択/キャンセル。
    ''' 表示のたびに fncInit → subSearch。ダブルクリック・Enter・選択で subPick。
    ''' </summary>
    Public MustInherit Class frmListBase
        Inherits Form

        ''' <summary>
        ''' Subclasses fill this panel with label and box pairs through fncAddBox.
        ''' </summary>
        Protected pnlCond As New FlowLayoutPanel
        Protected grdList As New DataGridView
        ''' <summary>表示時に一覧を読むか。</summary>
        Protected mblnAutoSearch As Boolean = True
        Private pnlBtn As New FlowLayoutPanel
        Private btnSearch As New Button
        Private btnOK As New Button
        Private btnCancel As New Button

        Protected Sub New()
            Size = New Size(560, 460)
            StartPosition = FormStartPosition.CenterParent
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False

            pnlCond.Dock = DockStyle.Top
            pnlCond.AutoSize = True
            pnlCond.Padding = New Padding(4)

            With grdList
                .Dock = DockStyle.Fill
                .ReadOnly = True
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .AllowUserToResizeRows = False
                .RowHeadersVisible = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .MultiSelect = False
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            End With

            pnlBtn.Dock = DockStyle.Bottom
            pnlBtn.AutoSize = True
            ' Right-to-left flow with Cancel added first puts Cancel at the far right and Search
            ' at the left.
            pnlBtn.FlowDirection = FlowDirection.RightToLeft
            btnCancel.Text = "キャンセル"
            btnOK.Text = "選択"
            btnSearch.Text = "検索"
            For Each b As Button In New Button() {btnCancel, btnOK, btnSearch}
                b.Size = New Size(100, 32)
                pnlBtn.Controls.Add(b)
            Next
            ' Esc presses the cancel button, which closes the dialog without a pick.
            CancelButton = btnCancel

            ' The grid is added before the two panels so it is docked last and fills only the
            ' space they leave.
            Controls.Add(grdList)
            Controls.Add(pnlCond)
            Controls.Add(pnlBtn)

            AddHandler btnSearch.Click, Sub() subSearchAndFocus()
            AddHandler btnOK.Click, Sub() subPickCurrent()
            AddHandler btnCancel.Click, Sub() Close()
            ' A RowIndex of -1 is a double-click on the column header, which is ignored.
            AddHandler grdList.CellDoubleClick, Sub(s, e) If e.RowIndex >= 0 Then subPickCurrent()
        End Sub

        ''' <summary>入力値から条件欄と出力をリセットし、フォーカスする条件欄を返す (Nothing は一覧)。</summary>
        Protected MustOverride Function fncInit() As Control
        ''' <summary>条件欄で一覧を読み直す。</summary>
        Protected MustOverride Sub subSearch()
        ''' <summary>選択行から出力項目を設定する。</summary>
        Protected MustOverride Sub subPick(ByVal rows As List(Of DataRow))

        ''' <summary>条件欄にラベル (Tag) と数字欄を足す。Enter で検索。</summary>
        Protected Function fncAddBox(ByVal strName As String, ByVal strCaption As String, ByVal intWidth As Integer) As TextBox
            Dim lbl As New Label With {.Text = strCaption, .AutoSize = True, .Margin = New Padding(6, 8, 0, 0)}
            ' The label is kept in Tag so subclasses can change or hide the caption later.
            Dim txt As New TextBox With {.Name = strName, .Width = intWidth, .Tag = lbl}
            AddHandler txt.KeyDown, Sub(s, e)
                                        If e.KeyCode = Keys.Enter Then
                                            ' Suppressing the key press stops the Enter from also
                                            ' reaching the box as a character.
                                            e.SuppressKeyPress = True
                                            subSearchAndFocus()
                                        End If
                                    End Sub
            pnlCond.Controls.Add(lbl)
            pnlCond.Controls.Add(txt)
            Return txt
        End Function

        ''' <summary>数字欄の値 (空・数字以外は 0)。</summary>
        Protected Shared Function fncNum(ByVal txt As TextBox) As Long
            Dim lngValue As Long
            ' A failed parse leaves 0, e.g. "" or "12a" gives 0, which the subclasses treat as no
            ' condition.
            Long.TryParse(txt.Text.Trim, lngValue)
            Return lngValue
        End Function

        ''' <summary>SQL を :名前 のパラメータ (名前, 値 の組) で実行し一覧に出す (失敗はログと通知)。heads は列の見出し (列の順)。</summary>
        Protected Sub subFill(ByVal objDB As clsCommDB.mclsCommDB, ByVal strSQL As String,
                              ByVal prm As List(Of Object), ByVal ParamArray heads() As String)
            Dim dt As DataTable = objDB.pfcSelect(strSQL, prm.ToArray())
            ' Nothing from pfcSelect counts as failure; an empty table then clears the grid
            ' instead of leaving stale rows.
            If dt Is Nothing Then
                MessageBox.Show("検索できませんでした。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                dt = New DataTable
            End If
            grdList.DataSource = dt
            ' Headings beyond the column count are ignored, and columns beyond the headings keep
            ' their SQL names.
            For i As Integer = 0 To Math.Min(heads.Length, grdList.Columns.Count) - 1
                grdList.Columns(i).HeaderText = heads(i)
            Next
        End Sub

        Private Sub subSearchAndFocus()
            Cursor = Cursors.WaitCursor
            subSearch()
            Cursor = Cursors.Default
            ' The list gets the focus only when it has rows; otherwise the focus stays in the
            ' condition box.
            If grdList.Rows.Count > 0 Then ActiveControl = grdList
        End Sub

        Private Sub subPickCurrent()
            Dim rows As New List(Of DataRow)
            For Each r As DataGridViewRow In grdList.Rows
                ' Selected rows are gathered in grid order; with MultiSelect off there is at most
                ' one.
                If r.Selected Then rows.Add(CType(r.DataBoundItem, DataRowView).Row)
            Next
            ' With no selected row, the current row is used instead.
            If rows.Count = 0 AndAlso grdList.CurrentRow IsNot Nothing Then
                rows.Add(CType(grdList.CurrentRow.DataBoundItem, DataRowView).Row)
            End If
            ' With nothing to pick, the dialog stays open and subPick is not called.
            If rows.Count = 0 Then Exit Sub
            subPick(rows)
            Close()
        End Sub

        ''' <summary>一覧で Enter は選択。</summary>
        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
            ' Enter counts as a pick only while the focus is inside the list; the condition boxes
            ' handle their own Enter in KeyDown.
            If keyData = Keys.Enter AndAlso grdList.ContainsFocus Then
                subPickCurrent()
                Return True
            End If
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function

        ''' <summary>表示のたびに入力値から始める (インスタンスは使い回される)。</summary>
        Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
            MyBase.OnVisibleChanged(e)
            ' VisibleChanged also fires on hiding, so the reset runs only when the dialog appears.
            If Visible Then
                Dim ctl As Control = fncInit()
                ' Old rows are cleared first; with mblnAutoSearch off the list stays empty until
                ' Search is pressed.
                grdList.DataSource = Nothing
                If mblnAutoSearch Then subSearchAndFocus()
                ' The control from fncInit takes the focus last, overriding the list focus set
                ' after the search.
                If ctl IsNot Nothing Then ActiveControl = ctl
            End If
        End Sub

    End Class

End Namespace
