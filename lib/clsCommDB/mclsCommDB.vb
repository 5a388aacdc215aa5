Option Strict Off
Option Explicit On
Imports Oracle.DataAccess.Client

Namespace clsCommDB

    ''' <summary>
    ''' 共通DBクラス: 共通設定ファイル、接続、システム日付、伝票採番、ログ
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

        ''' <summary>共通設定ファイル (mstrPATH の INI/Common.xml, UTF-8)</summary>
        Private ReadOnly Property pstrIniFile As String
            Get
                Return IO.Path.Combine(mstrPATH, "INI", "Common.xml")
            End Get
        End Property

        ''' <summary>共通設定ファイルを Xml初期設定 へ読む。読めなければ False</summary>
        Public Function pfc共通開始(ByVal objArg As Object) As Boolean
            Try
                ' FileMode.Open throws when the file is missing, and any failure here, including
                ' malformed XML, is caught without a log entry because XmlLOG_PATH is not known
                ' yet. Xml初期設定 then keeps its earlier contents, the field defaults on a first
                ' call.
                Using fs As New IO.FileStream(pstrIniFile, IO.FileMode.Open, IO.FileAccess.Read)
                    ' A successful read replaces the whole object. Elements absent from the file
                    ' keep the defaults declared in clsXml初期設定, so numeric settings like Xml会社
                    ' still parse as "0".
                    Xml初期設定 = CType(New System.Xml.Serialization.XmlSerializer(GetType(clsXml初期設定)).Deserialize(fs), clsXml初期設定)
                End Using
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>Xmlオラクル の接続文字列で mcnnMate を開く</summary>
        Public Function pfcDBOpen() As Boolean
            Try
                ' The connection string comes from the settings, so pfc共通開始 has to run before
                ' this.
                mcnnMate.ConnectionString = Xml初期設定.Xmlオラクル
                mcnnMate.Open()
                Return True
            Catch ex As Exception
                ' The failure is written through subLog, which also depends on the settings loaded
                ' by pfc共通開始.
                psbログ出力ERR(mstrPGMID, "(DB OPEN)", ex)
                Return False
            End Try
        End Function

        ''' <summary>SELECT を :名前 のパラメータ (名前, 値, ...) で実行する。失敗時はログを出して Nothing</summary>
        Public Function pfcSelect(ByVal strSQL As String, ByVal ParamArray prm() As Object) As DataTable
            Dim dtb As New DataTable
            Try
                Using cmd As New OracleCommand(strSQL, mcnnMate)
                    ' Values come in name, value pairs, so a trailing name with no value is
                    ' ignored and an empty array binds nothing. ODP.NET binds by position unless
                    ' BindByName is set, so the pairs must follow the order in which the
                    ' placeholders appear in strSQL.
                    For i As Integer = 0 To prm.Length - 2 Step 2
                        cmd.Parameters.Add(CStr(prm(i)), prm(i + 1))
                    Next
                    Using adp As New OracleDataAdapter(cmd)
                        adp.Fill(dtb)
                    End Using
                End Using
            Catch ex As Exception
                psbログ出力ERR(mstrPGMID, strSQL, ex)
                ' Callers get Nothing rather than a partly filled table. clsHTTZM turns this into
                ' -1.
                Return Nothing
            End Try
            Return dtb
        End Function

        ''' <summary>データベースの現在日時を mintSYSDATE (yyyyMMdd), mintSYSDATE_Time (HHmmss) へ</summary>
        Public Sub pfcGetSysdate()
            ' The date is read from the database clock, not from the client's Now.
            Const C_SQL As String = "SELECT CURRENT_TIMESTAMP FROM DUAL"
            Dim cmd As New OracleCommand(C_SQL, mcnnMate)
            Try
                Dim dtm As Date = CDate(cmd.ExecuteScalar())
                ' The parts are packed as decimal digits. The time line below works the same way,
                ' so 14:07:09 becomes 14*10000 + 7*100 + 9 = 140709.
                mintSYSDATE = dtm.Year * 10000 + dtm.Month * 100 + dtm.Day
                mintSYSDATE_Time = dtm.Hour * 10000 + dtm.Minute * 100 + dtm.Second
            Catch ex As Exception
                ' On failure both fields keep their previous values, 0 before the first successful
                ' call.
                psbログ出力ERR(mstrPGMID, C_SQL, ex)
            Finally
                cmd.Dispose()
            End Try
        End Sub

        ''' <summary>会社の仕入伝票番号を採番して mintSirtzSEQ_999 へ (1 ～ 999999、999999 の次は 1)</summary>
        Public Sub pfcGetSirtzSEQ_999()
            ' The sequence wraps: a stored 999999 becomes 1, and any lower value increases by one.
            ' The UPDATE locks the company's row until commit, so concurrent callers queue for the
            ' next number.
            Dim strSQL As String = "UPDATE SIRTZSEQ SET SEQ = CASE WHEN SEQ >= 999999 THEN 1 ELSE SEQ + 1 END WHERE KAISYA = :KAISYA"
            ' UPDATE, INSERT and SELECT share one transaction, so the SELECT reads this session's
            ' own increment. BeginTransaction sits outside the Try, so an error there reaches the
            ' caller unlogged.
            Dim trn As OracleTransaction = mcnnMate.BeginTransaction()
            Try
                ' No row updated means the company has no counter yet, so it starts at 1.
                If fncExec(strSQL, trn) = 0 Then
                    strSQL = "INSERT INTO SIRTZSEQ (KAISYA, SEQ) VALUES (:KAISYA, 1)"
                    fncExec(strSQL, trn)
                End If
                strSQL = "SELECT SEQ FROM SIRTZSEQ WHERE KAISYA = :KAISYA"
                mintSirtzSEQ_999 = CInt(fncExec(strSQL, trn, True))
                trn.Commit()
            Catch ex As Exception
                ' After a rollback mintSirtzSEQ_999 still holds the previous number, and the
                ' failure shows only in the log.
                trn.Rollback()
                psbログ出力ERR(mstrPGMID, strSQL, ex)
            End Try
        End Sub

        ''' <summary>会社 (:KAISYA) を引数に実行。blnScalar なら最初の値、でなければ件数</summary>
        Private Function fncExec(ByVal strSQL As String, ByVal trn As OracleTransaction, Optional ByVal blnScalar As Boolean = False) As Object
            ' Every statement sent here binds exactly one parameter, :KAISYA, taken from Xml会社. A
            ' non-numeric setting makes CInt throw inside the caller's Try, which rolls back.
            Dim cmd As New OracleCommand(strSQL, mcnnMate)
            Try
                cmd.Transaction = trn
                cmd.Parameters.Add("KAISYA", CInt(Xml初期設定.Xml会社))
                ' The If operator evaluates only the chosen branch, so a statement is never
                ' executed twice.
                Return If(blnScalar, cmd.ExecuteScalar(), cmd.ExecuteNonQuery())
            Finally
                cmd.Dispose()
            End Try
        End Function

        ''' <summary>SQL エラーをログへ追記</summary>
        Public Sub psbログ出力ERR(ByVal strPGMID As String, ByVal strSQL As String, ByVal objEx As Exception)
            subLog("ERR", strPGMID, strSQL, objEx)
        End Sub

        ''' <summary>SQL エラーをログへ追記 (書込み用)</summary>
        Public Sub psbログ出力ERR_LOG(ByVal strPGMID As String, ByVal strSQL As String, ByVal objEx As Exception)
            subLog("ERR_LOG", strPGMID, strSQL, objEx)
        End Sub

        ''' <summary>XmlLOG_PATH (相対なら mstrPATH から) の PGMID_yyyyMMdd.log へ1行追記</summary>
        Private Sub subLog(ByVal strKind As String, ByVal strPGMID As String, ByVal strSQL As String, ByVal objEx As Exception)
            Try
                Dim strDir As String = IO.Path.Combine(mstrPATH, Xml初期設定.XmlLOG_PATH)
                ' Path.Combine returns XmlLOG_PATH unchanged when it is rooted, and uses mstrPATH
                ' itself when it is empty. CreateDirectory does nothing if the folder exists.
                IO.Directory.CreateDirectory(strDir)
                ' There is one file per program per day. CR and LF in the message become spaces so
                ' the message stays on one tab-separated line, but line breaks in strSQL are
                ' written as they are. UTF8Encoding(False) writes no BOM.
                IO.File.AppendAllText(IO.Path.Combine(strDir, strPGMID & "_" & Now.ToString("yyyyMMdd") & ".log"),
                    Now.ToString("yyyy/MM/dd HH:mm:ss") & vbTab & strKind & vbTab & strPGMID & vbTab &
                    If(objEx Is Nothing, "", objEx.Message.Replace(vbCr, " ").Replace(vbLf, " ")) & vbTab & strSQL & vbCrLf,
                    New Text.UTF8Encoding(False))
            Catch
                ' ログが書けなくても処理は続ける
            End Try
        End Sub

        ''' <summary>Xml初期設定 を共通設定ファイルへ書き戻す</summary>
        Public Sub psb共通終了()
            ' The file is overwritten with every field, including values changed at run time.
            ' Unlike pfc共通開始, exceptions here reach the caller.
            Using sw As New IO.StreamWriter(pstrIniFile, False, New Text.UTF8Encoding(False))
                Call New System.Xml.Serialization.XmlSerializer(GetType(clsXml初期設定)).Serialize(sw, Xml初期設定)
            End Using
        End Sub

    End Class

End Namespace
