Option Strict Off
Option Explicit On
Imports Oracle.DataAccess.Client

Namespace clsCommDB

    ''' <summary>
    ''' 共通DBクラス (SKELETON: signatures only; the data-library part 1 work fills the bodies)
    ''' </summary>
    Public Class mclsCommDB

        ''' <summary>共通設定ファイルの内容 (全て文字列)</summary>
        Public Class clsXml初期設定
            Public Xml会社 As String = "0"
            Public Xml店舗 As String = "0"
            Public Xml名称 As String = ""
            Public Xml端末 As String = "0"
            Public Xml端末名称 As String = ""
            Public Xml担当者 As String = "0"
            Public Xml担当Level As String = "0"
            Public Xml複数起動 As String = "0"
            Public Xmlオラクル As String = ""
            Public XmlCSV_READ_PATH As String = ""
            Public XmlCSV_READ_PATHLast As String = ""
            Public XmlCSV_READ_Last As String = "0"
            Public XmlCSV_WRITE_PATH As String = ""
            Public XmlCSV_WRITE_PATHLast As String = ""
            Public XmlCSV_WRITE_Last As String = "0"
            Public XmlEXCEL_PATH As String = ""
            Public XmlPDF_PATH As String = ""
            Public XmlLOG_PATH As String = ""
            Public XmlLOG As String = ""
            Public Xml端末Level As String = "0"
            Public XmlメンテMode As String = "0"
            Public Xml実行チェック As String = "False"
            Public XmlSuperPassWord As String = "0"
            Public XmlPrintNo As String = "0"
            Public Xml検索 As String = "0"
            Public Xml処理店舗 As String = "0"
            Public Xml週開始曜日 As String = "0"
            Public Xmlプリンター As String = ""
            Public Xml合計検証 As String = "0"
            Public Xml複数実行 As String = "0"
            Public Xml履歴実行 As String = "0"
            Public XmlMATE As String = "0"
            Public Xml発仕分配 As String = "0"
            Public Xml伝票変更Pass As String = "0"
            Public Xml伝票削除Pass As String = "0"
            Public Xml下代表示 As String = "0"
        End Class

        Public Xml初期設定 As New clsXml初期設定
        Public mcnnMate As OracleConnection
        Public mstrPATH As String = ""
        Public mstrPGMID As String = ""
        Public mintSYSDATE As Integer
        Public mintSYSDATE_Time As Integer
        Public mintSirtzSEQ_999 As Integer
        Public gintSYS_TYPE As Integer

        Public Sub New()
            mcnnMate = New OracleConnection()
        End Sub

        Public Function pfc共通開始(ByVal objArg As Object) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function pfcDBOpen() As Boolean
            Throw New NotImplementedException()
        End Function

        Public Sub pfcGetSysdate()
            Throw New NotImplementedException()
        End Sub

        Public Sub pfcGetSirtzSEQ_999()
            Throw New NotImplementedException()
        End Sub

        Public Sub psbログ出力ERR(ByVal strPGMID As String, ByVal strSQL As String, ByVal objEx As Exception)
            Throw New NotImplementedException()
        End Sub

        Public Sub psbログ出力ERR_LOG(ByVal strPGMID As String, ByVal strSQL As String, ByVal objEx As Exception)
            Throw New NotImplementedException()
        End Sub

        Public Sub psb共通終了()
            Throw New NotImplementedException()
        End Sub

    End Class

End Namespace
