<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHTTZM_Meisai
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle1 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle2 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle3 = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.lbl01 = New System.Windows.Forms.Label()
        Me.dgvHTTZM = New System.Windows.Forms.DataGridView()
        Me.lblSDate = New System.Windows.Forms.Label()
        Me.lblS_DATE = New System.Windows.Forms.Label()
        Me.lblDenp = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblHtNum = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblTenpo = New System.Windows.Forms.Label()
        Me.lblSEQ = New System.Windows.Forms.Label()
        Me.JAN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KOSU = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvHTTZM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Blue
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(596, 36)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "入荷伝票検索 明細内容"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.LightCoral
        Me.btnExit.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnExit.ForeColor = System.Drawing.Color.Black
        Me.btnExit.Location = New System.Drawing.Point(12, 612)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 30)
        Me.btnExit.TabIndex = 79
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
        Me.lbl01.Location = New System.Drawing.Point(12, 596)
        Me.lbl01.Name = "lbl01"
        Me.lbl01.Size = New System.Drawing.Size(78, 16)
        Me.lbl01.TabIndex = 80
        Me.lbl01.Text = "F1"
        '
        'dgvHTTZM
        '
        Me.dgvHTTZM.AllowUserToAddRows = False
        Me.dgvHTTZM.AllowUserToDeleteRows = False
        Me.dgvHTTZM.AllowUserToResizeColumns = False
        Me.dgvHTTZM.AllowUserToResizeRows = False
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle13.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHTTZM.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvHTTZM.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvHTTZM.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.JAN, Me.NM, Me.KOSU})
        Me.dgvHTTZM.Location = New System.Drawing.Point(4, 88)
        Me.dgvHTTZM.Name = "dgvHTTZM"
        Me.dgvHTTZM.ReadOnly = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHTTZM.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvHTTZM.RowHeadersVisible = False
        Me.dgvHTTZM.RowTemplate.Height = 21
        Me.dgvHTTZM.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvHTTZM.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvHTTZM.Size = New System.Drawing.Size(588, 500)
        Me.dgvHTTZM.TabIndex = 81
        '
        'lblSDate
        '
        Me.lblSDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSDate.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSDate.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSDate.Location = New System.Drawing.Point(8, 56)
        Me.lblSDate.Name = "lblSDate"
        Me.lblSDate.Size = New System.Drawing.Size(92, 22)
        Me.lblSDate.TabIndex = 82
        Me.lblSDate.Text = "処理日付*:"
        Me.lblSDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblS_DATE
        '
        Me.lblS_DATE.BackColor = System.Drawing.Color.White
        Me.lblS_DATE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblS_DATE.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblS_DATE.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblS_DATE.Location = New System.Drawing.Point(100, 56)
        Me.lblS_DATE.Name = "lblS_DATE"
        Me.lblS_DATE.Size = New System.Drawing.Size(104, 22)
        Me.lblS_DATE.TabIndex = 83
        Me.lblS_DATE.Text = "2012/09/01"
        Me.lblS_DATE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDenp
        '
        Me.lblDenp.BackColor = System.Drawing.Color.White
        Me.lblDenp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDenp.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDenp.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDenp.Location = New System.Drawing.Point(324, 56)
        Me.lblDenp.Name = "lblDenp"
        Me.lblDenp.Size = New System.Drawing.Size(88, 22)
        Me.lblDenp.TabIndex = 85
        Me.lblDenp.Text = "12345678"
        Me.lblDenp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label3.Location = New System.Drawing.Point(216, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(108, 22)
        Me.Label3.TabIndex = 84
        Me.Label3.Text = "伝票番号 :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHtNum
        '
        Me.lblHtNum.BackColor = System.Drawing.Color.White
        Me.lblHtNum.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHtNum.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHtNum.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblHtNum.Location = New System.Drawing.Point(536, 56)
        Me.lblHtNum.Name = "lblHtNum"
        Me.lblHtNum.Size = New System.Drawing.Size(52, 22)
        Me.lblHtNum.TabIndex = 87
        Me.lblHtNum.Text = "123"
        Me.lblHtNum.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.Location = New System.Drawing.Point(428, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(108, 22)
        Me.Label5.TabIndex = 86
        Me.Label5.Text = "ﾊﾝﾃﾞｨｰ番号 :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTenpo
        '
        Me.lblTenpo.BackColor = System.Drawing.Color.White
        Me.lblTenpo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTenpo.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTenpo.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTenpo.Location = New System.Drawing.Point(200, 616)
        Me.lblTenpo.Name = "lblTenpo"
        Me.lblTenpo.Size = New System.Drawing.Size(104, 22)
        Me.lblTenpo.TabIndex = 88
        Me.lblTenpo.Text = "tenpo"
        Me.lblTenpo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTenpo.Visible = False
        '
        'lblSEQ
        '
        Me.lblSEQ.BackColor = System.Drawing.Color.White
        Me.lblSEQ.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSEQ.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSEQ.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSEQ.Location = New System.Drawing.Point(336, 616)
        Me.lblSEQ.Name = "lblSEQ"
        Me.lblSEQ.Size = New System.Drawing.Size(104, 22)
        Me.lblSEQ.TabIndex = 89
        Me.lblSEQ.Text = "tenpo"
        Me.lblSEQ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblSEQ.Visible = False
        '
        'JAN
        '
        Me.JAN.DataPropertyName = "JAN"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.NullValue = Nothing
        Me.JAN.DefaultCellStyle = DataGridViewCellStyle1
        Me.JAN.HeaderText = "商品コード"
        Me.JAN.Name = "JAN"
        Me.JAN.ReadOnly = True
        Me.JAN.Width = 160
        '
        'NM
        '
        Me.NM.DataPropertyName = "NM"
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.NullValue = Nothing
        Me.NM.DefaultCellStyle = DataGridViewCellStyle2
        Me.NM.HeaderText = "商品名称"
        Me.NM.Name = "NM"
        Me.NM.ReadOnly = True
        Me.NM.Width = 310
        '
        'KOSU
        '
        Me.KOSU.DataPropertyName = "KOSU"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle3.Format = "N0"
        DataGridViewCellStyle3.NullValue = "0"
        Me.KOSU.DefaultCellStyle = DataGridViewCellStyle3
        Me.KOSU.HeaderText = "数量"
        Me.KOSU.Name = "KOSU"
        Me.KOSU.ReadOnly = True
        '
        'frmHTTZM_Meisai
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(596, 647)
        Me.Controls.Add(Me.lblSEQ)
        Me.Controls.Add(Me.lblTenpo)
        Me.Controls.Add(Me.lblHtNum)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblDenp)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblS_DATE)
        Me.Controls.Add(Me.lblSDate)
        Me.Controls.Add(Me.dgvHTTZM)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.lbl01)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmHTTZM_Meisai"
        Me.Text = "入荷明細"
        CType(Me.dgvHTTZM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents lbl01 As System.Windows.Forms.Label
    Friend WithEvents dgvHTTZM As System.Windows.Forms.DataGridView
    Friend WithEvents lblSDate As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents lblS_DATE As System.Windows.Forms.Label
    Public WithEvents lblDenp As System.Windows.Forms.Label
    Public WithEvents lblHtNum As System.Windows.Forms.Label
    Public WithEvents lblTenpo As System.Windows.Forms.Label
    Public WithEvents lblSEQ As System.Windows.Forms.Label
    Friend WithEvents JAN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KOSU As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
