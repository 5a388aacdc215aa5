Option Strict Off
Option Explicit On

Namespace FrmPassWard

    ''' <summary>
    ''' 伝票変更 (F7)・削除 (F8) 前のパスワード。Xml伝票変更Pass / Xml伝票削除Pass は聞くかどうかの切替なので、
    ''' 正しいパスワードは共通設定の XmlSuperPassWord。一致で DialogResult.Yes、違う・キャンセルは No。
    ''' </summary>
    Public Class frmPassW
        Inherits cls共通.mFrmPassWord

        Protected Overrides Function fncResult(ByVal blnOK As Boolean) As DialogResult
            If Not blnOK Then Return DialogResult.No
            Dim objCmn As New clsCommDB.mclsCommDB With {.mstrPATH = Application.StartupPath}
            ' AndAlso makes the order matter: the common settings are opened first, then the typed
            ' text must parse as an Integer, and only then is it compared with the super password.
            If objCmn.pfc共通開始(Nothing) AndAlso Integer.TryParse(txtPass.Text.Trim, mintPassWord) AndAlso
               mintPassWord = CInt(objCmn.Xml初期設定.XmlSuperPassWord) Then
                Return DialogResult.Yes
            End If
            ' Both a wrong password and a failure to open the common settings end here with the
            ' same message.
            MessageBox.Show("パスワードが違います。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return DialogResult.No
        End Function

    End Class

End Namespace
