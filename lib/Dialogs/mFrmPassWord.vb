Option Strict Off
Option Explicit On

Namespace cls共通

    ''' <summary>パスワード (数字) 入力。OK で mintPassWord に入れる (キャンセル・空は 0)。表示のたびに空から始める。</summary>
    Public Class mFrmPassWord
        Inherits Form

        ''' <summary>
        ''' Modal numeric password prompt: the caller shows the form and, after it closes, reads
        ''' mintPassWord. The OK and Cancel buttons, also bound to Enter and Esc, set both that
        ''' field and DialogResult through the overridable fncResult, and setting DialogResult
        ''' closes the modal form.
        ''' </summary>
        Public mintPassWord As Integer

        Protected txtPass As New TextBox

        Public Sub New()
            Text = "パスワード入力"
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterParent
            MaximizeBox = False
            MinimizeBox = False
            ClientSize = New Size(300, 110)

            Dim lbl As New Label With {.Text = "パスワード:", .AutoSize = True, .Location = New Point(16, 22)}
            txtPass.SetBounds(110, 18, 170, 24)
            txtPass.PasswordChar = "*"c
            ' Nine characters at most keep any digit-only entry inside Integer range (999999999 is
            ' below 2147483647), so such an entry always parses.
            txtPass.MaxLength = 9
            Dim btnOK As New Button With {.Text = "OK", .Bounds = New Rectangle(90, 64, 90, 30)}
            Dim btnCancel As New Button With {.Text = "キャンセル", .Bounds = New Rectangle(190, 64, 90, 30)}
            Controls.AddRange(New Control() {lbl, txtPass, btnOK, btnCancel})
            AcceptButton = btnOK
            CancelButton = btnCancel

            AddHandler btnOK.Click, Sub()
                                        ' TryParse leaves mintPassWord 0 when the text is blank or
                                        ' not a number, e.g. "12a" gives 0, the same value Cancel
                                        ' yields.
                                        Integer.TryParse(txtPass.Text.Trim, mintPassWord)
                                        DialogResult = fncResult(True)
                                    End Sub
            AddHandler btnCancel.Click, Sub()
                                            mintPassWord = 0
                                            DialogResult = fncResult(False)
                                        End Sub
        End Sub

        ''' <summary>OK / キャンセル時の DialogResult。</summary>
        Protected Overridable Function fncResult(ByVal blnOK As Boolean) As DialogResult
            Return If(blnOK, DialogResult.OK, DialogResult.Cancel)
        End Function

        Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
            MyBase.OnVisibleChanged(e)
            ' Setting ActiveControl puts the cursor in the box so typing can start at once.
            If Visible Then
                mintPassWord = 0
                txtPass.Text = ""
                ActiveControl = txtPass
            End If
        End Sub

    End Class

End Namespace
