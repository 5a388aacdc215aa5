<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHTTZM
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvHTTZM = New System.Windows.Forms.DataGridView()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.lbl01 = New System.Windows.Forms.Label()
        Me.btn検索 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtS_DateTo = New NnsTextBox.NnsTextBox()
        Me.txtS_DateFrom = New NnsTextBox.NnsTextBox()
        Me.lblSDate = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.S_DATE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DENP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HTNO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DISP = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.SEL = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.TENPO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SEQ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvHTTZM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvHTTZM
        '
        Me.dgvHTTZM.AllowUserToAddRows = False
        Me.dgvHTTZM.AllowUserToDeleteRows = False
        Me.dgvHTTZM.AllowUserToResizeColumns = False
        Me.dgvHTTZM.AllowUserToResizeRows = False
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle12.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHTTZM.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvHTTZM.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvHTTZM.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.S_DATE, Me.DENP, Me.HTNO, Me.DISP, Me.SEL, Me.TENPO, Me.SEQ})
        Me.dgvHTTZM.Location = New System.Drawing.Point(4, 92)
        Me.dgvHTTZM.Name = "dgvHTTZM"
        Me.dgvHTTZM.ReadOnly = True
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHTTZM.RowHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvHTTZM.RowHeadersVisible = False
        Me.dgvHTTZM.RowTemplate.Height = 21
        Me.dgvHTTZM.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvHTTZM.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvHTTZM.Size = New System.Drawing.Size(500, 372)
        Me.dgvHTTZM.TabIndex = 0
        '
        'lblMessage
        '
        Me.lblMessage.BackColor = System.Drawing.SystemColors.Control
        Me.lblMessage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMessage.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMessage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMessage.Location = New System.Drawing.Point(100, 472)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(160, 24)
        Me.lblMessage.TabIndex = 76
        Me.lblMessage.Text = " データを選択し、ダブルクリック 又は Enterｷｰ 又は F12. で選択確定"
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblMessage.Visible = False
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.LightCoral
        Me.btnExit.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnExit.ForeColor = System.Drawing.Color.Black
        Me.btnExit.Location = New System.Drawing.Point(8, 488)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 30)
        Me.btnExit.TabIndex = 4
        Me.btnExit.TabStop = False
        Me.btnExit.Tag = "1"
        Me.btnExit.Text = "戻る"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'lbl01
        '
        Me.lbl01.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.lbl01.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl01.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl01.Location = New System.Drawing.Point(8, 472)
        Me.lbl01.Name = "lbl01"
        Me.lbl01.Size = New System.Drawing.Size(78, 16)
        Me.lbl01.TabIndex = 78
        Me.lbl01.Text = "F1"
        '
        'btn検索
        '
        Me.btn検索.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn検索.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn検索.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn検索.Location = New System.Drawing.Point(412, 488)
        Me.btn検索.Name = "btn検索"
        Me.btn検索.Size = New System.Drawing.Size(80, 30)
        Me.btn検索.TabIndex = 3
        Me.btn検索.TabStop = False
        Me.btn検索.Tag = "1"
        Me.btn検索.Text = "検 索"
        Me.btn検索.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(412, 472)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 16)
        Me.Label2.TabIndex = 83
        Me.Label2.Text = "F11"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtS_DateTo)
        Me.Panel1.Controls.Add(Me.txtS_DateFrom)
        Me.Panel1.Controls.Add(Me.lblSDate)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(508, 88)
        Me.Panel1.TabIndex = 84
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label3.Location = New System.Drawing.Point(208, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 22)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "～"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtS_DateTo
        '
        Me.txtS_DateTo.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtS_DateTo.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtS_DateTo.Location = New System.Drawing.Point(252, 52)
        Me.txtS_DateTo.MaxLength = 10
        Me.txtS_DateTo.Name = "txtS_DateTo"
        Me.txtS_DateTo.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.全角ひら
        Me.txtS_DateTo.NnsDecimal = 0
        Me.txtS_DateTo.NnsDefault = ""
        Me.txtS_DateTo.NnsErrValue = False
        Me.txtS_DateTo.NnsExitCheck = True
        Me.txtS_DateTo.NnsFormat = "0000/00/00"
        Me.txtS_DateTo.NnsMaxByte = 32767
        Me.txtS_DateTo.NnsMaxValue = CType(99999999, Decimal)
        Me.txtS_DateTo.NnsMinValue = CType(1, Decimal)
        Me.txtS_DateTo.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.日付
        Me.txtS_DateTo.NnsMsg = "入力の日付が正しくありません"
        Me.txtS_DateTo.NnsNextFocus = True
        Me.txtS_DateTo.NnsOnlyChar = ""
        Me.txtS_DateTo.NnsSelAll = True
        Me.txtS_DateTo.Nnsﾏｲﾅｽ = False
        Me.txtS_DateTo.Size = New System.Drawing.Size(100, 22)
        Me.txtS_DateTo.TabIndex = 26
        Me.txtS_DateTo.Tag = "9"
        Me.txtS_DateTo.Text = "9999/99/99"
        Me.txtS_DateTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtS_DateFrom
        '
        Me.txtS_DateFrom.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtS_DateFrom.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtS_DateFrom.Location = New System.Drawing.Point(108, 52)
        Me.txtS_DateFrom.MaxLength = 10
        Me.txtS_DateFrom.Name = "txtS_DateFrom"
        Me.txtS_DateFrom.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.全角ひら
        Me.txtS_DateFrom.NnsDecimal = 0
        Me.txtS_DateFrom.NnsDefault = ""
        Me.txtS_DateFrom.NnsErrValue = False
        Me.txtS_DateFrom.NnsExitCheck = True
        Me.txtS_DateFrom.NnsFormat = "0000/00/00"
        Me.txtS_DateFrom.NnsMaxByte = 32767
        Me.txtS_DateFrom.NnsMaxValue = CType(99999999, Decimal)
        Me.txtS_DateFrom.NnsMinValue = CType(1, Decimal)
        Me.txtS_DateFrom.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.日付
        Me.txtS_DateFrom.NnsMsg = "入力の日付が正しくありません"
        Me.txtS_DateFrom.NnsNextFocus = True
        Me.txtS_DateFrom.NnsOnlyChar = ""
        Me.txtS_DateFrom.NnsSelAll = True
        Me.txtS_DateFrom.Nnsﾏｲﾅｽ = False
        Me.txtS_DateFrom.Size = New System.Drawing.Size(100, 22)
        Me.txtS_DateFrom.TabIndex = 24
        Me.txtS_DateFrom.Tag = "9"
        Me.txtS_DateFrom.Text = "9999/99/99"
        Me.txtS_DateFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSDate
        '
        Me.lblSDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSDate.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSDate.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSDate.Location = New System.Drawing.Point(16, 52)
        Me.lblSDate.Name = "lblSDate"
        Me.lblSDate.Size = New System.Drawing.Size(92, 22)
        Me.lblSDate.TabIndex = 25
        Me.lblSDate.Text = "処理日付*:"
        Me.lblSDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Blue
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(504, 36)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "入荷伝票 検索"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'S_DATE
        '
        Me.S_DATE.DataPropertyName = "S_DATE"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle8.Format = "0000/00/00"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.S_DATE.DefaultCellStyle = DataGridViewCellStyle8
        Me.S_DATE.HeaderText = "処理日"
        Me.S_DATE.Name = "S_DATE"
        Me.S_DATE.ReadOnly = True
        Me.S_DATE.Width = 140
        '
        'DENP
        '
        Me.DENP.DataPropertyName = "DENP"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle9.NullValue = Nothing
        Me.DENP.DefaultCellStyle = DataGridViewCellStyle9
        Me.DENP.HeaderText = "伝票番号"
        Me.DENP.Name = "DENP"
        Me.DENP.ReadOnly = True
        Me.DENP.Width = 120
        '
        'HTNO
        '
        Me.HTNO.DataPropertyName = "HTNO"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle10.NullValue = Nothing
        Me.HTNO.DefaultCellStyle = DataGridViewCellStyle10
        Me.HTNO.HeaderText = "ﾊﾝﾃﾞｨｰ番号"
        Me.HTNO.Name = "HTNO"
        Me.HTNO.ReadOnly = True
        '
        'DISP
        '
        Me.DISP.HeaderText = "表示"
        Me.DISP.Name = "DISP"
        Me.DISP.ReadOnly = True
        Me.DISP.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DISP.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DISP.Text = "表示"
        Me.DISP.ToolTipText = "表示"
        Me.DISP.UseColumnTextForButtonValue = True
        Me.DISP.Width = 60
        '
        'SEL
        '
        Me.SEL.HeaderText = "選択"
        Me.SEL.Name = "SEL"
        Me.SEL.ReadOnly = True
        Me.SEL.Text = "選択"
        Me.SEL.ToolTipText = "選択"
        Me.SEL.UseColumnTextForButtonValue = True
        Me.SEL.Width = 60
        '
        'TENPO
        '
        Me.TENPO.DataPropertyName = "TENPO"
        Me.TENPO.HeaderText = "店舗"
        Me.TENPO.Name = "TENPO"
        Me.TENPO.ReadOnly = True
        Me.TENPO.Visible = False
        '
        'SEQ
        '
        Me.SEQ.DataPropertyName = "SEQ"
        Me.SEQ.HeaderText = "SEQ"
        Me.SEQ.Name = "SEQ"
        Me.SEQ.ReadOnly = True
        Me.SEQ.Visible = False
        '
        'frmHTTZM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(508, 525)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btn検索)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.lbl01)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.dgvHTTZM)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(174, 156)
        Me.Name = "frmHTTZM"
        Me.Text = "入荷データ 検索"
        CType(Me.dgvHTTZM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblMessage As Label
    Friend WithEvents btnExit As Button
    Friend WithEvents lbl01 As Label
    Friend WithEvents btn検索 As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents txtS_DateTo As NnsTextBox.NnsTextBox
    Friend WithEvents txtS_DateFrom As NnsTextBox.NnsTextBox
    Friend WithEvents lblSDate As Label
    Friend WithEvents dgvHTTZM As DataGridView
    Friend WithEvents S_DATE As DataGridViewTextBoxColumn
    Friend WithEvents DENP As DataGridViewTextBoxColumn
    Friend WithEvents HTNO As DataGridViewTextBoxColumn
    Friend WithEvents DISP As DataGridViewButtonColumn
    Friend WithEvents SEL As DataGridViewButtonColumn
    Friend WithEvents TENPO As DataGridViewTextBoxColumn
    Friend WithEvents SEQ As DataGridViewTextBoxColumn
End Class
