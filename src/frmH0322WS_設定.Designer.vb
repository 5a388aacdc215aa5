<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmH0322WS_設定
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.dgv項目 = New System.Windows.Forms.DataGridView()
        Me.btn保存 = New System.Windows.Forms.Button()
        Me.btn戻る = New System.Windows.Forms.Button()
        CType(Me.dgv項目, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgv項目
        '
        Me.dgv項目.AllowUserToAddRows = False
        Me.dgv項目.AllowUserToDeleteRows = False
        Me.dgv項目.AllowUserToResizeRows = False
        Me.dgv項目.RowHeadersVisible = False
        Me.dgv項目.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv項目.Columns.Add("NO", "No")
        Me.dgv項目.Columns.Add("NAME", "項目名")
        Me.dgv項目.Columns.Add("LEVEL", "レベル")
        Me.dgv項目.Columns.Add("INIT", "初期化")
        Me.dgv項目.Columns.Add("INDEX", "順番")
        Me.dgv項目.Columns.Add("TABSTOP", "タブ")
        Me.dgv項目.Columns.Add("FOCUS", "フォーカス")
        Me.dgv項目.Columns.Add("NEWSET", "初期値")
        Me.dgv項目.Columns.Add("MEMO1", "ガイド1")
        Me.dgv項目.Columns.Add("MEMO2", "ガイド2")
        Me.dgv項目.Columns(0).ReadOnly = True
        Me.dgv項目.Columns(0).Width = 36
        Me.dgv項目.Columns(1).Width = 110
        For i As Integer = 2 To 7
            Me.dgv項目.Columns(i).Width = 64
        Next
        Me.dgv項目.Columns(8).Width = 300
        Me.dgv項目.Columns(9).Width = 120
        Me.dgv項目.Location = New System.Drawing.Point(8, 8)
        Me.dgv項目.Name = "dgv項目"
        Me.dgv項目.Size = New System.Drawing.Size(968, 300)
        Me.dgv項目.TabIndex = 0
        '
        'btn保存
        '
        Me.btn保存.Location = New System.Drawing.Point(776, 316)
        Me.btn保存.Name = "btn保存"
        Me.btn保存.Size = New System.Drawing.Size(96, 32)
        Me.btn保存.TabIndex = 1
        Me.btn保存.Text = "保存"
        '
        'btn戻る
        '
        Me.btn戻る.Location = New System.Drawing.Point(880, 316)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(96, 32)
        Me.btn戻る.TabIndex = 2
        Me.btn戻る.Text = "戻る"
        '
        'frmH0322WS_設定
        '
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(984, 356)
        Me.ControlBox = False
        Me.Controls.Add(Me.dgv項目)
        Me.Controls.Add(Me.btn保存)
        Me.Controls.Add(Me.btn戻る)
        Me.Name = "frmH0322WS_設定"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "画面項目の設定"
        CType(Me.dgv項目, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents dgv項目 As System.Windows.Forms.DataGridView
    Friend WithEvents btn保存 As System.Windows.Forms.Button
    Friend WithEvents btn戻る As System.Windows.Forms.Button
End Class
