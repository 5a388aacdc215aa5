'*******************************************
'   H0322WS.modCommon
'   共通モジュール
'*******************************************
Option Strict Off
Option Explicit On

''' <summary>
''' Holds the program's shared state and its startup, print and database helpers. fncStartMain
''' copies the startup settings from the common DB object into module fields. fncInitDB then opens
''' the connection, gives the same connection and DB object to each master-access object and both
''' lookup forms, and loads system-master and name-master switches that the SQL builders and print
''' code read later. For printing, fncMakePrintSQL or fncMakeNowSQL builds a query, fncPrint fills
''' gdtbPrint from it, adjusts names and signs and shows a preview, and fncUpdatePrintFlg sets the
''' print flag separately. gobjCommDB starts as Nothing, so it must be assigned before fncStartMain,
''' and fncStartMain must run before fncInitDB because fncInitDB uses the company code that
''' fncStartMain stores.
''' </summary>
Module modH0322WS

    '=============================================================================
    '   定数
    '=============================================================================
    Public Const C_MAX_FURI_COLUM As Integer = 5
    ''' <summary>
    ''' gudt項目 uses this value as its upper bound, so that array has 13 elements, indexes 0 through
    ''' 12.
    ''' </summary>
    Public Const C_MAX_項目 As Integer = 12 ' 項目数
    Public Const C_MAX_SUB As Integer = 10 '// メニュー画面上の行選択用
    Public Const C_MAX_Fkey As Integer = 24 ' メニュー画面上のFkeyの数

    Public Const C_SIZE_INIT As Integer = 5 '// 初期設定の項目数

    Public Const C_本部店舗 As Integer = 99999

    Public Const F終了 As Integer = 1
    Public Const F中止 As Integer = 3
    Public Const Fフリー As Integer = 5
    Public Const F新規 As Integer = 6
    Public Const F変更 As Integer = 7
    Public Const F削除 As Integer = 8
    Public Const F印刷 As Integer = 9
    Public Const F検索 As Integer = 11
    Public Const F実行 As Integer = 12
    Public Const F担当 As Integer = 13
    Public Const F印刷ｸﾘｱ As Integer = 15
    Public Const F設定 As Integer = 17

    ''' <summary>
    ''' Each member has an explicit value from 2 to 12 with no gaps. A member added without a value
    ''' would take the previous member's value plus one.
    ''' </summary>
    Enum KeyCtrl
        区分 = 2
        委託仕入 = 3
        伝票印刷 = 4
        店舗 = 5
        仕入先 = 6
        備考 = 7
        担当者 = 8
        処理日付 = 9
        伝票日付 = 10
        伝票番号 = 11
        発注伝番 = 12
    End Enum

    '−−−−−−−−−−−−−−−−−−−−−−−−−−−
    ' 売上日計票
    '−−−−−−−−−−−−−−−−−−−−−−−−−−−
    Structure Furiwake
        Dim intS_DATE As Integer       ' システム日付（ある＞処理日付ShonD)
        Dim intTENPO As Integer        ' 店舗コード
        Dim intDENP As Integer         ' 伝票番号
        Dim intSIIRE As Integer        ' 仕入先コード
        Dim intDENP_SUB As Integer
        Dim lngKYAKU As Long        ' 客区分
        Dim strKYAKU_NM As String   ' 客区分名
        Dim intSKUBN1 As Integer     ' 割引対象
        ''' <summary>
        ''' A new Furiwake holds Nothing here, because declaring a structure does not allocate its
        ''' arrays. Clear must run before any column element is used.
        ''' </summary>
        Dim udtColum() As FuriwakeColum  '項目
        ''' <summary>
        ''' Resets every scalar field and then reallocates the column array, so one call prepares
        ''' the record for reuse.
        ''' </summary>
        Public Sub Clear()
            intS_DATE = 0
            intTENPO = 0
            intDENP = 0
            intSIIRE = 0
            intDENP_SUB = 0
            lngKYAKU = 0
            strKYAKU_NM = ""
            intSKUBN1 = 0
            ' ReDim without Preserve discards the old columns. With C_MAX_FURI_COLUM at 5 the
            ' upper bound is 4, which gives five fresh elements: zero numbers and Nothing strings.
            ReDim udtColum(C_MAX_FURI_COLUM - 1)
        End Sub
    End Structure

    '売上日計票 項目数
    Structure FuriwakeColum
        Dim lngJAN As Long
        Dim strJAN_NM As String
        Dim strHINBAN As String
        Dim lngKYAKU As Long
        Dim strKYAKU_NM As String   ' 客区分名
        Dim decKOSU As Decimal
        Dim decHKOSU As Decimal
        Dim decSumHKOSU As Decimal
        Dim decTEIKA As Decimal
        Dim intSKUBN1 As Integer
        ''' <summary>
        ''' Sets the two name strings and the part-number string to "" rather than Nothing. A column
        ''' cleared here therefore differs from a column just created by Furiwake.Clear's ReDim.
        ''' </summary>
        Public Sub Clear()
            lngJAN = 0
            strJAN_NM = ""
            strHINBAN = ""
            lngKYAKU = 0
            strKYAKU_NM = ""
            decKOSU = 0
            decHKOSU = 0
            decSumHKOSU = 0
            decTEIKA = 0
            intSKUBN1 = 0
        End Sub
    End Structure

    ' 変数項目
    Structure 項目
        Dim strName As String
        Dim intLevel As Integer
        Dim intInit As Integer
        Dim intIndex As Integer
        Dim intTabStop As Integer
        Dim intFocus As Integer
        Dim strNewSet As String
        Dim strMemo1 As String
        Dim strMemo2 As String
    End Structure


    Structure MasterInfo
        Dim decDKIN As Decimal
        Dim decDKINS As Decimal
        Dim decDKINN As Decimal
        Dim decUKIN As Decimal
        Dim decUKINS As Decimal
        Dim decUKINN As Decimal
        Dim strJAN_NM As String
        Dim strBUMON_NM As String
        Dim decNowSIIRE As Decimal
        Dim decH_KOSU As Decimal
    End Structure


    '=============================================================================
    '   ＩＭ　修正対応↓
    '=============================================================================
    Enum 処理Mode
        新規
        変更
        削除
    End Enum
    '=============================================================================
    '   ＩＭ　修正対応↑
    '=============================================================================


    '=============================================================================
    '   グローバル変数
    '   数値は全てInteger型で定義する
    '   但し、文字列型は除く
    '=============================================================================
    '
    '
    Public gFrmMs_Get As New frmMASTER_GET.mfrmMASTER_GET
    Public gstrName As String = "WELVOLOR_MATE"
    Public gstrVER As String = ""
    ''' <summary>
    ''' Given to the common DB object as its program ID in fncStartMain. It is also passed to the
    ''' error log in oraWrite and Read, and to gobjSITZ in fncUpdatePrintFlg.
    ''' </summary>
    Public gstrPGMID As String = "H0322WS"
    Public gobjPassWord As New cls共通.mFrmPassWord

    ''' <summary>
    ''' Declared as Nothing and dereferenced on the first lines of fncStartMain, so it must already
    ''' be assigned when that function runs.
    ''' </summary>
    Public gobjCommDB As clsCommDB.mclsCommDB = Nothing
    Public gobjTanto As New clsTANTO.mclsTANTO

    Public gobjTenpo As New clsTENPO.mclsTENPO
    Public gobjSYOHN As New clsSYOHN.mclsSYOHN
    Public gobjSiire As New clsSIIRE.mclsSIIRE
    Public gobjBumon As New clsBUMON.mclsBUMON
    Public gobjSETMF As New clsSETMF.mclsSETMF
    Public gobjTaxmf As New clsTAXMF.mclsTAXMF
    Public gobjSystem As New clsSYSTM.mclsSYSTM
    Public gobjSName As New clsSNAME.mclsSNAME
    Public gobjJytzm As New clsJYTZM.ClsJYTZM
    Public gobjSITZ As New clsSITZ.ClsSITZ
    Public gobjHACY As New clsHACY.ClsHACY
    Public gobjHttzm As clsHTTZM
    Public gobj共通TAX As New cls共通.mclsTAX
    Public gobj共通JAN As New cls共通.mClsＪＡＮ管理
    Public gobj共通4Out5in As New cls共通.mcls4Out5in
    Public mobjDENP_Get As New frmDENP_GET.mFrmDENP_GET

    '.ini値
    Public gintIni会社 As Integer '会社
    ''' <summary>
    ''' These settings are filled by fncStartMain from the DB object's initial settings. Until then
    ''' they hold type defaults: 0, Nothing or False.
    ''' </summary>
    Public gintIni店舗 As Integer '店舗
    Public gstrIni名称 As String '名称
    Public gintIni端末 As Integer '端末
    Public gstrIni端末名称 As String '端末名称
    Public gintIni端末Level As Integer '端末Level
    Public gintIni担当Level As Integer '担当Level ' ###3K
    Public glngIni担当者 As Long '担当者
    Public gintInt複数起動 As Integer
    Public gintIniメンテMode As Integer
    Public gstrIniオラクル As String
    Public gblnIni実行chk As Boolean '実行チェック有無
    Public gintIni検索 As Integer '自動検索する
    Public gintIni処理店舗 As Integer '処理する店舗=0　参照する店舗=1
    Public gintIni週開始曜日 As Integer '週の開始曜日   '####001add 

    Public gstrIniCSV_READ_PATH As String
    Public gstrIniCSV_READ_PATHLast As String
    Public gintIniCSV_READ_Last As Integer
    Public gstrIniCSV_WRITE_PATH As String
    Public gstrIniCSV_WRITE_PATHLast As String
    Public gintIniCSV_WRITE_Last As Integer
    Public gstrIniEXCEL_PATH As String
    Public gstrIniPDF_PATH As String
    Public gstrIniLOG_PATH As String
    Public gstrIniLOG As String
    Public gstrIniプリンター As String = ""
    Public gintIniSuperPassWord As Integer
    Public gintIniPrintNo As Integer
    Public gintIni合計検証 As Integer
    Public gintIni複数実行 As Integer '####210
    Public gintIni履歴実行 As Integer '####210
    Public gintIniMATE As Integer '####0105
    Public gintIni発仕分配 As Integer '####0124
    Public gintIni伝票変更Pass As Integer '####0375
    Public gintIni伝票削除Pass As Integer '####0375
    Public gintIni下代表示 As Integer

    Public gstrAPL_PATH As String

    'システム情報（システムマスタより取得）
    Public gintTAXKUBN As Integer '消費税方式
    Public gintTAXCOMP As Integer    ' 消費税率
    ''' <summary>
    ''' Set in fncInitDB from the system master's SIRLOCK field when the system-master read
    ''' succeeds.
    ''' </summary>
    Public gintLockDate As Integer ' 日付Lock
    Public gintReadMax As Integer ' 上限警告数 ' ###100 ADD
    ''' <summary>
    ''' Set in fncInitDB from the system master's HASU field.
    ''' </summary>
    Public gint端数処理 As Integer ' 端数処理

    ''' <summary>
    ''' fncInitDB resets this to 0, then overwrites it with name-master sub key 76 when that row is
    ''' found.
    ''' </summary>
    Public gint小数端数計算 As Integer = 0 ' 円小数点以下の扱い ####055 ADD

    Public gint発注区分 As Integer '発注区分       ###1000
    Public gint発注方法 As Integer '自動計算方法 1=端数処理 2=シミュレーション



    ''' <summary>
    ''' Both values are copied in fncInitDB right after pfcGetSysdate refreshes them on the DB
    ''' object.
    ''' </summary>
    Public gintSTART_Date As Integer '' プログラム起動時の日付
    Public gintSTART_Time As Integer '' プログラム起動時の時刻

    '仕入伝票
    Public gudtMeisai() As clsSITZ.ClsSITZ.Data_M
    ''' <summary>
    ''' subClearT resets a record of this type field by field.
    ''' </summary>
    Public gudtGoukei As clsSITZ.ClsSITZ.Data_T
    Public gudtIniValue() As MasterInfo

    '印刷データ
    Public gdtbPrint As DataTable = Nothing

    '処理モード別の表示色
    Public gcolFフリー As Color = Color.Black
    Public gcolF新規 As Color = Color.Blue
    Public gcolF変更 As Color = Color.FromArgb(255, 130, 0)
    Public gcolF削除 As Color = Color.FromArgb(255, 0, 130)
    Public gcolF印字 As Color = Color.FromArgb(0, 130, 255)
    Public gcolBフリー As Color = Color.FromArgb(235, 235, 235)
    Public gcolB新規 As Color = Color.LightCyan
    Public gcolB変更 As Color = Color.FromArgb(255, 255, 190)
    Public gcolB削除 As Color = Color.FromArgb(255, 190, 255)
    Public gcolB印字 As Color = Color.FromArgb(190, 255, 255)

    '処理モード別の表示名
    Public gstrフリー処理 As String = ""
    Public gstr新規処理 As String = "[ 新規処理 ]"
    Public gstr変更処理 As String = "[ 変更処理 ]"
    Public gstr削除処理 As String = "[ 削除処理 ]"
    Public gstr印字処理 As String = "[ 印字処理 ]"

    Public glstFuri As New List(Of Furiwake)
    ''' <summary>
    ''' Sized at declaration with C_MAX_項目 as the upper bound, unlike the dynamic arrays above it.
    ''' </summary>
    Public gudt項目(C_MAX_項目) As 項目

    ''' <summary>
    ''' Starts in 新規 mode, the first member of 処理Mode, until something assigns another mode.
    ''' </summary>
    Public genmMode As 処理Mode = 処理Mode.新規 ' 動作モード
    Public gblnFlgGuidMsg残す As Boolean = False

    ''' <summary>
    ''' Defaults to 100. fncInitDB replaces it only with a positive SIDENGYO value from the system
    ''' master.
    ''' </summary>
    Public gintMAX仕入伝票行 As Integer = 100

    ''' <summary>
    ''' When False, subSetColorSizeNM overwrites the color names from the SQL with names from a
    ''' lookup; when True, the text from the SQL is kept. gblnSizeNameType does the same for size
    ''' names.
    ''' </summary>
    Public gblnColorNameType As Boolean
    Public gblnSizeNameType As Boolean

    '###0060 ADD START
    '--------------------------------------------------------------------------------------------------------------------
    '　SNAMEのＶＡＬＵＥ２(未使用)を使用する(1)にするスイッチ
    '--------------------------------------------------------------------------------------------------------------------
    Public gblnUse As Boolean = True    '「未使用」使用する(1)
    '###0060 ADD END

    '###0026 ADD START
    '--------------------------------------------------------------------------------------------------------------------
    '　商品マスターの更新を制御するスイッチ
    '--------------------------------------------------------------------------------------------------------------------
    Public gintSyohnTenpoLock As Integer = 0
    '###0026 ADD END

    '--------------------------------------------------------------------------------------------------------------------
    '　商品選択PG上のロック用に追加
    '--------------------------------------------------------------------------------------------------------------------
    Public gblnSyohnFlag As Boolean = False

    '--------------------------------------------------------------------------------------------------------------------
    '　データ日付=納品日とする
    '--------------------------------------------------------------------------------------------------------------------
    Public gblnDDATEtoNDATE As Boolean = False

    '--------------------------------------------------------------------------------------------------------------------
    '　委託時の仕入先が単品毎か一括かする
    '--------------------------------------------------------------------------------------------------------------------
    Public gblnDiffSiire As Boolean = True  '「委託内訳」相殺対象外とする(1)

    '--------------------------------------------------------------------------------------------------------------------
    '　 印刷方式 0：伝票日付順 1：発注伝票順
    '--------------------------------------------------------------------------------------------------------------------
    Public gintPricePrint As Integer = 0

    '--------------------------------------------------------------------------------------------------------------------
    '　会社名
    '--------------------------------------------------------------------------------------------------------------------
    Public gstrCompany As String = ""

    '--------------------------------------------------------------------------------------------------------------------
    '　日付チェック方式
    '--------------------------------------------------------------------------------------------------------------------
    Public gblnEnableLockDate_SDate As Boolean = True
    ''' <summary>
    ''' Both flags default to True and are set from name-master sub key 179 in fncInitDB.
    ''' </summary>
    Public gblnEnableLockDate_DDate As Boolean = True

    '--------------------------------------------------------------------------------------------------------------------
    '　表示順
    '--------------------------------------------------------------------------------------------------------------------
    Public gintDispSort_03 As Integer = 0
    ''' <summary>
    ''' Each sort switch is reset to 0 and then read from name-master sub keys 101 to 114 in
    ''' fncInitDB. The values are copied onto gFrmMs_Get only when its version check passes.
    ''' </summary>
    Public gintDispSort_07 As Integer = 0
    Public gintDispSort_06 As Integer = 0
    Public gintDispSort_05 As Integer = 0
    Public gintDispSort_08 As Integer = 0
    Public gintDispSort_09 As Integer = 0
    Public gintDispSort_14 As Integer = 0
    Public gintDispSort_22 As Integer = 0
    Public gintDispSort_23 As Integer = 0
    Public gintDispSort_1308 As Integer = 0
    Public gintDispSort_1306 As Integer = 0
    Public gintDispSort_1303 As Integer = 0
    Public gintDispSort_10 As Integer = 0
    Public gintDispSort_04 As Integer = 0

    '=============================================================================
    '   機能      :メインルーチン
    '   返り値      :True=Main内からFormを実行/False=Main内からFormを実行せず終了
    '               :(引数なり状況にあわせ戻り値の型を変えて下さい)
    '   機能説明    :共通項目等のクラス化
    '               :共通定数のSet
    '               Mainから呼出されコントロールを開始する
    '               :プログラムのコントロールはすべてMainから行う
    '   備考        :
    '=============================================================================
    Public Function fncStartMain() As Boolean
        ' Returns False, after showing a message box, when pfc共通開始 fails. Otherwise it copies
        ' every setting and returns True. A setting that cannot be converted makes CType or CInt
        ' throw instead of returning False.
        Dim strMsg As String
        strMsg = ""

        ' The startup path and program ID are handed to the DB object before pfc共通開始 is called, so
        ' that routine already has them.
        gstrAPL_PATH = System.Windows.Forms.Application.StartupPath
        gobjCommDB.mstrPATH = gstrAPL_PATH
        gobjCommDB.mstrPGMID = gstrPGMID

        If gobjCommDB.pfc共通開始(Nothing) = False Then
            'プログラム開始失敗
            strMsg = "プログラム開始できませんでした。強制終了いたします。"
            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        '.ini値
        gintIni会社 = CType(gobjCommDB.Xml初期設定.Xml会社, Integer) '会社
        gintIni店舗 = CType(gobjCommDB.Xml初期設定.Xml店舗, Integer) '店舗
        gstrIni名称 = gobjCommDB.Xml初期設定.Xml名称                 '名称
        gintIni端末 = CType(gobjCommDB.Xml初期設定.Xml端末, Integer) '端末
        gstrIni端末名称 = gobjCommDB.Xml初期設定.Xml端末名称         '端末名称
        glngIni担当者 = CType(gobjCommDB.Xml初期設定.Xml担当者, Long)
        gintInt複数起動 = CType(gobjCommDB.Xml初期設定.Xml複数起動, Integer)
        gstrIniオラクル = gobjCommDB.Xml初期設定.Xmlオラクル

        gstrIniCSV_READ_PATH = gobjCommDB.Xml初期設定.XmlCSV_READ_PATH
        gstrIniCSV_READ_PATHLast = gobjCommDB.Xml初期設定.XmlCSV_READ_PATHLast
        gintIniCSV_READ_Last = CType(gobjCommDB.Xml初期設定.XmlCSV_READ_Last, Integer)
        gstrIniCSV_WRITE_PATH = gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATH
        gstrIniCSV_WRITE_PATHLast = gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATHLast
        gintIniCSV_WRITE_Last = CType(gobjCommDB.Xml初期設定.XmlCSV_WRITE_Last, Integer)
        gstrIniEXCEL_PATH = gobjCommDB.Xml初期設定.XmlEXCEL_PATH
        gstrIniPDF_PATH = gobjCommDB.Xml初期設定.XmlPDF_PATH

        gstrIniLOG_PATH = gobjCommDB.Xml初期設定.XmlLOG_PATH
        gstrIniLOG = gobjCommDB.Xml初期設定.XmlLOG
        gintIni端末Level = CType(gobjCommDB.Xml初期設定.Xml端末Level, Integer)
        gintIni担当Level = CType(gobjCommDB.Xml初期設定.Xml担当Level, Integer) ' ###3K
        gintIniメンテMode = CType(gobjCommDB.Xml初期設定.XmlメンテMode, Integer)
        gblnIni実行chk = CType(gobjCommDB.Xml初期設定.Xml実行チェック, Boolean) '実行チェック有無
        gintIniSuperPassWord = CType(gobjCommDB.Xml初期設定.XmlSuperPassWord, Integer)
        gintIniPrintNo = CType(gobjCommDB.Xml初期設定.XmlPrintNo, Integer)
        gintIni検索 = CType(gobjCommDB.Xml初期設定.Xml検索, Integer) '自動検索する
        gintIni処理店舗 = CType(gobjCommDB.Xml初期設定.Xml処理店舗, Integer) '処理する店舗=0　参照する店舗=1
        gintIni週開始曜日 = CType(gobjCommDB.Xml初期設定.Xml週開始曜日, Integer) '週の開始曜日 ' ####001add
        gstrIniプリンター = gobjCommDB.Xml初期設定.Xmlプリンター ' ###0490 ADD
        gintIni合計検証 = CInt(gobjCommDB.Xml初期設定.Xml合計検証)
        gintIni複数実行 = CInt(gobjCommDB.Xml初期設定.Xml複数実行) '####210
        gintIni履歴実行 = CInt(gobjCommDB.Xml初期設定.Xml履歴実行) '####210
        gintIniMATE = CInt(gobjCommDB.Xml初期設定.XmlMATE) '####0105
        gintIni発仕分配 = CInt(gobjCommDB.Xml初期設定.Xml発仕分配) '####0124
        gintIni伝票変更Pass = CInt(gobjCommDB.Xml初期設定.Xml伝票変更Pass) '####0375
        gintIni伝票削除Pass = CInt(gobjCommDB.Xml初期設定.Xml伝票削除Pass) '####0375
        gintIni下代表示 = CInt(gobjCommDB.Xml初期設定.Xml下代表示)

        Return True

    End Function

    ''' <summary>データベース</summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function fncInitDB() As String
        ' Returns no message text on success, or a message on failure; unlike fncStartMain, it
        ' leaves showing the message to the caller. The connection is opened only when it is
        ' closed, so a second call reuses an open connection.
        Dim strMsg As String
        Dim objSYSTM_get As clsSYSTM.mclsSYSTM
        Dim wkSNAME As clsSNAME.mclsSNAME

        If gobjCommDB.mcnnMate.State = ConnectionState.Closed Then
            If gobjCommDB.pfcDBOpen() = False Then
                strMsg = "データベースに接続できませんでした。強制終了いたします。"
                Return strMsg
            End If
        End If

        ' Each master-access object and both lookup forms get the same connection and the same DB
        ' object, so they all work on one connection. An object added to this module needs both of
        ' its assignments here, or it stays without a connection.
        gobjTanto.mcnnMate = gobjCommDB.mcnnMate
        gobjTenpo.mcnnMate = gobjCommDB.mcnnMate
        gobjSYOHN.mcnnMate = gobjCommDB.mcnnMate
        gobjSiire.mcnnMate = gobjCommDB.mcnnMate
        gobjBumon.mcnnMate = gobjCommDB.mcnnMate
        gobjSETMF.mcnnMate = gobjCommDB.mcnnMate
        gobjTaxmf.mcnnMate = gobjCommDB.mcnnMate
        gobjSystem.mcnnMate = gobjCommDB.mcnnMate
        gobjSName.mcnnMate = gobjCommDB.mcnnMate
        gobjJytzm.mcnnMate = gobjCommDB.mcnnMate
        gobjSITZ.mcnnMate = gobjCommDB.mcnnMate
        gobjHACY.mcnnMate = gobjCommDB.mcnnMate
        gFrmMs_Get.mcnnMate = gobjCommDB.mcnnMate
        mobjDENP_Get.mcnnMate = gobjCommDB.mcnnMate

        gobjTanto.mobjcommDB = gobjCommDB
        gobjTenpo.mobjcommDB = gobjCommDB
        gobjSYOHN.mobjcommDB = gobjCommDB
        gobjSiire.mobjcommDB = gobjCommDB
        gobjBumon.mobjcommDB = gobjCommDB
        gobjSETMF.mobjcommDB = gobjCommDB
        gobjTaxmf.mobjcommDB = gobjCommDB
        gobjSystem.mobjcommDB = gobjCommDB
        gobjSName.mobjcommDB = gobjCommDB
        gobjJytzm.mobjcommDB = gobjCommDB
        gobjSITZ.mobjcommDB = gobjCommDB
        gobjHACY.mobjcommDB = gobjCommDB
        gFrmMs_Get.mobjCmn = gobjCommDB
        mobjDENP_Get.gobjCommDB = gobjCommDB

        ' システムマスタから情報を取得２
        gobjCommDB.pfcGetSysdate()
        gintSTART_Date = gobjCommDB.mintSYSDATE
        gintSTART_Time = gobjCommDB.mintSYSDATE_Time

        objSYSTM_get = gobjSystem
        ' Clears the system records, puts the company key into element 0, and lets fncシステム_get
        ' load the record into that same element.
        objSYSTM_get.subシステム_Clear_All()
        objSYSTM_get.mudtSYSTM(0).mintKAISYA = gintIni会社
        If objSYSTM_get.fncシステム_get() Then
            gintLockDate = objSYSTM_get.mudtSYSTM(0).mintSIRLOCK
            gint端数処理 = objSYSTM_get.mudtSYSTM(0).mintHASU

            gstrCompany = objSYSTM_get.mudtSYSTM(0).mstrNM

            '仕入伝票の最大行数
            If 0 < objSYSTM_get.mudtSYSTM(0).mintSIDENGYO Then
                gintMAX仕入伝票行 = objSYSTM_get.mudtSYSTM(0).mintSIDENGYO
            End If
        Else

            ' When the system master cannot be read, the function returns here, and none of the
            ' name-master switches below are loaded.
            strMsg = "システムマスター情報の取得に失敗しました。強制終了します。"
            Return strMsg

        End If

        ' ###1000 ADD START *******************************************************
        ' その他名称より「未使用」の品番を使用する。
        wkSNAME = gobjSName
        ' Each block below sets the company, main key 999 and one sub key in element 0 of the name
        ' record, calls fncその他名_get, and on success reads VALUE1. The target flag is set to its
        ' default first, so a missing row leaves the default.
        wkSNAME.mudtSNAME(0).mintKAISYA = gintIni会社
        wkSNAME.mudtSNAME(0).mintMAIN = 999
        wkSNAME.mudtSNAME(0).mlngSUB = 23
        gblnUse = True    '「未使用」使用する(1)
        If wkSNAME.fncその他名_get() = True Then
            ' gblnUse turns False only when the row exists and VALUE1 is positive. A missing row,
            ' or a VALUE1 of 0 or less, keeps True.
            If 0 < wkSNAME.mudtSNAME(0).mdecVALUE1 Then
                gblnUse = False
            End If
        End If
        ' ###1000 ADD END *********************************************************

        '###0026 ADD START
        ' その他名称より「商品マスターロック店舗」のロック店舗を取得する。
        wkSNAME = gobjSName
        wkSNAME.mudtSNAME(0).mintKAISYA = gintIni会社
        wkSNAME.mudtSNAME(0).mintMAIN = 999
        wkSNAME.mudtSNAME(0).mlngSUB = 40
        gintSyohnTenpoLock = 0
        If wkSNAME.fncその他名_get() = True Then
            ' Convert.ToInt32 on a Decimal rounds to the nearest integer, with halves going to the
            ' even value: 1.4 gives 1, 1.5 gives 2 and 2.5 gives 2. A result of 1 makes both SQL
            ' builders and fncCheck_Bara use store 0.
            gintSyohnTenpoLock = Convert.ToInt32(wkSNAME.mudtSNAME(0).mdecVALUE1)
        End If
        ' Handed to the goods object so that its own lookups follow the same store-lock switch as
        ' this module.
        gobjSYOHN.mintSyohnTenpoLock = gintSyohnTenpoLock '###0026 ADD
        '###0026 ADD END

        ' ##0183Up Str
        ' その他名称より、表示  色名　の取得方式を取得する。
        wkSNAME = gobjSName
        wkSNAME.mudtSNAME(0).mintKAISYA = gintIni会社
        wkSNAME.mudtSNAME(0).mintMAIN = 999
        wkSNAME.mudtSNAME(0).mlngSUB = 49
        gblnColorNameType = False
        ' And evaluates both sides, but the flag becomes True only when the fetch succeeds and
        ' VALUE1 is positive.
        If wkSNAME.fncその他名_get() = True And 0 < wkSNAME.mudtSNAME(0).mdecVALUE1 Then
            gblnColorNameType = True
        End If

        ' その他名称より、表示  サイズ名　の取得方式を取得する。
        wkSNAME = gobjSName
        wkSNAME.mudtSNAME(0).mintKAISYA = gintIni会社
        wkSNAME.mudtSNAME(0).mintMAIN = 999
        wkSNAME.mudtSNAME(0).mlngSUB = 50
        gblnSizeNameType = False
        If wkSNAME.fncその他名_get() = True And 0 < wkSNAME.mudtSNAME(0).mdecVALUE1 Then
            gblnSizeNameType = True
        End If
        ' C0183Up End

        '印刷上の単価表示する、空白行処理
        wkSNAME = gobjSName
        wkSNAME.mudtSNAME(0).mintKAISYA = gintIni会社
        wkSNAME.mudtSNAME(0).mintMAIN = 999
        wkSNAME.mudtSNAME(0).mlngSUB = 61
        gintPricePrint = 0
        If wkSNAME.fncその他名_get() = True Then
            ' VALUE1 is converted with the same rounding as the lock value above. A missing row
            ' leaves 0.
            gintPricePrint = Convert.ToInt32(wkSNAME.mudtSNAME(0).mdecVALUE1)
        End If

        '### 055 Str
        '//　円小数点以下処理フラグの取得
        wkSNAME = gobjSName
        wkSNAME.mudtSNAME(0).mintKAISYA = gintIni会社
        wkSNAME.mudtSNAME(0).mintMAIN = 999
        wkSNAME.mudtSNAME(0).mlngSUB = 76
        gint小数端数計算 = 0
        If wkSNAME.fncその他名_get() = True Then
            ' A missing row leaves 0. Otherwise VALUE1 is rounded to an Integer as above.
            gint小数端数計算 = Convert.ToInt32(wkSNAME.mudtSNAME(0).mdecVALUE1)
        End If
        '### 055 End

        ' ###043 ADD STR
        ' その他名称より、「商品選択PG上のロック用に追加」のフラグを取得する。
        wkSNAME = gobjSName
        wkSNAME.mudtSNAME(0).mintKAISYA = gintIni会社
        wkSNAME.mudtSNAME(0).mintMAIN = 999
        wkSNAME.mudtSNAME(0).mlngSUB = 94
        gblnSyohnFlag = False
        ' Same rule as the color and size flags: True only for a found row with a positive VALUE1.
        If wkSNAME.fncその他名_get() = True And 0 < wkSNAME.mudtSNAME(0).mdecVALUE1 Then
            gblnSyohnFlag = True
        End If
        ' ###043 ADD END

        ' ###057 ADD STR
        ' その他名称よりデータ日付=納品日をとるかの設定を取得する。
        wkSNAME = gobjSName
        wkSNAME.mudtSNAME(0).mintKAISYA = gintIni会社
        wkSNAME.mudtSNAME(0).mintMAIN = 999
        wkSNAME.mudtSNAME(0).mlngSUB = 168
        gblnDDATEtoNDATE = False
        If wkSNAME.fncその他名_get() = True And 0 < wkSNAME.mudtSNAME(0).mdecVALUE1 Then
            ' Same found-and-positive rule; otherwise the flag stays False.
            gblnDDATEtoNDATE = True
        End If
        ' ###057 ADD END

        '###0183Up Str
        '会社単位ロックのための機能追加
        wkSNAME = gobjSName
        wkSNAME.mudtSNAME(0).mintKAISYA = gintIni会社
        wkSNAME.mudtSNAME(0).mintMAIN = 999
        wkSNAME.mudtSNAME(0).mlngSUB = 179
        gblnEnableLockDate_SDate = True
        gblnEnableLockDate_DDate = True
        If wkSNAME.fncその他名_get() = True Then
            ' Convert.ToBoolean on a Decimal gives False for 0 and True for any other value.
            ' VALUE1 0 turns off the first check, while 1 or -1 keeps it on; VALUE2 drives the
            ' second flag the same way.
            gblnEnableLockDate_SDate = Convert.ToBoolean(wkSNAME.mudtSNAME(0).mdecVALUE1)
            gblnEnableLockDate_DDate = Convert.ToBoolean(wkSNAME.mudtSNAME(0).mdecVALUE2)
        End If

        ' All sort switches are reset first, so a repeated call does not keep an old value for a
        ' row that is now missing.
        gintDispSort_03 = 0
        gintDispSort_07 = 0
        gintDispSort_06 = 0
        gintDispSort_05 = 0
        gintDispSort_08 = 0
        gintDispSort_09 = 0
        gintDispSort_14 = 0
        gintDispSort_22 = 0
        gintDispSort_23 = 0
        gintDispSort_1308 = 0
        gintDispSort_1306 = 0
        gintDispSort_1303 = 0
        gintDispSort_10 = 0
        gintDispSort_04 = 0

        ' Company and main key are set once and left in place; only the sub key changes before
        ' each fetch. The field suffixes do not follow the sub-key order (101 fills _03, 102 fills
        ' _07), so keep each pair together when editing.
        With gobjSName
            ' 仕入 ・・・　仕入先順 : 0        00001
            .mudtSNAME(0).mintKAISYA = gintIni会社
            .mudtSNAME(0).mintMAIN = 999
            .mudtSNAME(0).mlngSUB = 101
            If .fncその他名_get Then
                gintDispSort_03 = Convert.ToInt32(.mudtSNAME(0).mdecVALUE1)
            End If

            ' 仕入 ・・・　品番順 : 0        00002
            .mudtSNAME(0).mlngSUB = 102
            If .fncその他名_get Then
                gintDispSort_07 = Convert.ToInt32(.mudtSNAME(0).mdecVALUE1)
            End If

            ' 仕入 ・・・　メーカ順 :0       00003
            .mudtSNAME(0).mlngSUB = 103
            If .fncその他名_get() Then
                gintDispSort_06 = Convert.ToInt32(.mudtSNAME(0).mdecVALUE1)
            End If

            ' 仕入 ・・・　部門順 : 0        00004
            .mudtSNAME(0).mlngSUB = 104
            If .fncその他名_get Then
                gintDispSort_05 = Convert.ToInt32(.mudtSNAME(0).mdecVALUE1)
            End If

            ' 仕入　・・・　商品順 : 0       00005
            .mudtSNAME(0).mlngSUB = 105
            If .fncその他名_get Then
                gintDispSort_08 = Convert.ToInt32(.mudtSNAME(0).mdecVALUE1)
            End If

            ' 仕入　・・・　担当者順 : 0     00006
            .mudtSNAME(0).mlngSUB = 106
            If .fncその他名_get Then
                gintDispSort_09 = Convert.ToInt32(.mudtSNAME(0).mdecVALUE1)
            End If

            ' 仕入　・・・　種類順 : 0       00007
            .mudtSNAME(0).mlngSUB = 107
            If .fncその他名_get Then
                gintDispSort_14 = Convert.ToInt32(.mudtSNAME(0).mdecVALUE1)
            End If

            ' 仕入　発注　・・・　発注先順 : 0        00008
            .mudtSNAME(0).mlngSUB = 108
            If .fncその他名_get Then
                gintDispSort_22 = Convert.ToInt32(.mudtSNAME(0).mdecVALUE1)
            End If

            ' 仕入　支払　・・・　支払先順 : 0        00009
            .mudtSNAME(0).mlngSUB = 109
            If .fncその他名_get Then
                gintDispSort_23 = Convert.ToInt32(.mudtSNAME(0).mdecVALUE1)
            End If

            ' 仕入　・・・　請求先順 : 0      00010
            .mudtSNAME(0).mlngSUB = 110
            If .fncその他名_get Then
                gintDispSort_1308 = Convert.ToInt32(.mudtSNAME(0).mdecVALUE1)
            End If

            ' 仕入　・・・　入荷先順 : 0      00010
            .mudtSNAME(0).mlngSUB = 111
            If .fncその他名_get Then
                gintDispSort_1306 = Convert.ToInt32(.mudtSNAME(0).mdecVALUE1)
            End If

            ' 仕入　・・・　ＪＡＮ順 : 0 　　00011
            .mudtSNAME(0).mlngSUB = 112
            If .fncその他名_get Then
                gintDispSort_1303 = Convert.ToInt32(.mudtSNAME(0).mdecVALUE1)
            End If

            ' 仕入  計上順 : 0 　　00012
            .mudtSNAME(0).mlngSUB = 113
            If .fncその他名_get Then
                gintDispSort_10 = Convert.ToInt32(.mudtSNAME(0).mdecVALUE1)
            End If

            ' 仕入　仕入　・・・　メーカ順 : 0       00013
            .mudtSNAME(0).mlngSUB = 114
            If .fncその他名_get() Then
                gintDispSort_04 = Convert.ToInt32(.mudtSNAME(0).mdecVALUE1)
            End If
        End With

        With gFrmMs_Get
            If CInt(Replace(.ProductVersion, ".", "")) >= 2000 Then
                .intDispSort_03 = gintDispSort_03
                .intDispSort_07 = gintDispSort_07
                .intDispSort_06 = gintDispSort_06
                .intDispSort_05 = gintDispSort_05
                .intDispSort_08 = gintDispSort_08
                .intDispSort_09 = gintDispSort_09
                .intDispSort_14 = gintDispSort_14
                .intDispSort_22 = gintDispSort_22
                .intDispSort_23 = gintDispSort_23
                .intDispSort_1308 = gintDispSort_1308
                .intDispSort_1306 = gintDispSort_1306
                .intDispSort_1303 = gintDispSort_1303
                .intDispSort_10 = gintDispSort_10
                .intDispSort_04 = gintDispSort_04
            End If
        End With

        ' Returning no text tells the caller that every step succeeded.
        Return ""

    End Function

    '=============================================================================
    '   機能      :Tワークのクリア
    '               :(引数なり状況にあわせ戻り値の型を変えて下さい)
    '   機能説明    :Tワークの各項目にデフォルト値を設定する
    '   備考        :
    '=============================================================================
    Public Sub subClearT(ByRef udtT As clsSITZ.ClsSITZ.Data_T)

        ' The record is passed ByRef, so the caller's own totals are reset. The memo is set to a
        ' single space rather than left empty, and the print flag goes back to 0.
        udtT.intGYO = 0 ' 行番号
        udtT.lngTANTO = 0 ' 担当者コード

        udtT.decTKOSU = 0 ' 個数
        udtT.decTDKEI = 0 ' D計（0  1  2  ）
        udtT.decTDKEIS = 0 '    （1  2  ）
        udtT.decTDKEIN = 0 '    （0  1  ）
        udtT.decTUKEI = 0 ' U計（0  1  2  ）
        udtT.decTUKEIS = 0 '    （1  2  ）
        udtT.decTUKEIN = 0 '    （0  1  ）

        udtT.decSZEI_TAISYO_D = 0 ' 消費税対象額（税率付き）S=5% D ###0204
        udtT.decSZEI_TAISYO_U = 0 ' 消費税対象額（税率付き）S=5% U ###0204

        udtT.decUZEI_TAISYO_D = 0 ' 消費税対象額（非課税）N=0% D ###0204
        udtT.decUZEI_TAISYO_U = 0 ' 消費税対象額（非課税）N=0% U ###0204

        udtT.decHZEI_TAISYO_D = 0 ' 消費税対象額（旧税率）H=4% D ###0204
        udtT.decHZEI_TAISYO_U = 0 ' 消費税対象額（旧税率）H=4% U ###0204

        udtT.decNEBIKI = 0 ' 値引額
        udtT.decSORYO = 0 ' 送料額

        udtT.decTAXKIN = 0 ' 消費税額

        udtT.intITAK = 0 ' 委託先コード
        udtT.decSKEI = 0 ' 仕入計上額

        udtT.lngTEGATA = 0 ' 手形NO
        udtT.intTEDATE = 0 ' 振出日
        udtT.decTESURYO = 0 ' 手数料
        udtT.lngZAN = 0 ' 残高
        udtT.strMEMO = " " ' 備考
        udtT.intDENPR = 0 ' 印刷フラグ
    End Sub

    '=============================================================================
    '   機能      :データの印刷
    '   返り値      :True=印刷反映 False=印刷中止
    '   機能説明    :プレビュー画面表示、印刷中止、反映処理
    '   備考        :
    '=============================================================================
    Public Function fncPrint(ByVal CntFP As cntFkeyPanel.cntFkeyPanel, ByVal strSQL As String) As Boolean

        ' The count starts at -1 and is replaced by the fill result. A result of 0 shows a
        ' no-slips message, a negative result returns False without a message, and a positive
        ' result continues to the preview.
        Dim lngCOUNT As Integer
        Dim rpt_ As rptSITZ
        Dim strMsg As String

        lngCOUNT = -1

        strMsg = ""

        ' Shows a status text and resets the progress bar to a maximum of 100 and a position of 0.
        ' The bar then moves to 30 after the names are set and to 100 after the report has run.
        CntFP.mcntFPstrMsg = " 印刷データ収集中・・・"
        CntFP.cntsubFP_Disp(5)
        CntFP.Refresh()

        CntFP.mcntFPintPbar(0) = 100
        CntFP.mcntFPintPbar(1) = 0

        ' The print table is created on first use and kept in the module between calls. COLOR_NM
        ' and SIZE_NM are added up front, each with a maximum length of 20 and a default value, so
        ' they exist before the query fills the table.
        If gdtbPrint Is Nothing Then
            gdtbPrint = New DataTable
            gdtbPrint.Columns.Add("COLOR_NM", GetType(System.String))
            gdtbPrint.Columns("COLOR_NM").MaxLength = 20
            gdtbPrint.Columns("COLOR_NM").DefaultValue = ""
            gdtbPrint.Columns.Add("SIZE_NM", GetType(System.String))
            gdtbPrint.Columns("SIZE_NM").MaxLength = 20
            gdtbPrint.Columns("SIZE_NM").DefaultValue = "                     "
        End If

        ' The query's COLOR_NM and SIZE_NM aliases match the two columns prepared above, so the
        ' query results land in them.
        lngCOUNT = gobjSITZ.FncSQL_DataTable_EXEC(strSQL, gdtbPrint)

        If lngCOUNT = 0 Then
            strMsg = "印刷する伝票はありません。"
            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        ElseIf lngCOUNT < 0 Then
            Return False
        End If


        Dim dtmColumn As DataColumn
        ' subSetColorSizeNM writes the names, quantities and amounts back into the rows, so every
        ' column is made writable first, whatever state the fill left it in.
        For Each dtmColumn In gdtbPrint.Columns
            dtmColumn.ReadOnly = False
        Next
        ' 印刷するレポートにデータを作成し設定する
        subSetColorSizeNM(gdtbPrint)

        CntFP.mcntFPintPbar(1) = 30
        CntFP.cntsubFP_Disp(6)

        rpt_ = New rptSITZ

        rpt_.DataSource = gdtbPrint

        ' The report prints in landscape, which is set on its document before it runs.
        rpt_.Document.Printer.Landscape = True

        ' The preview viewer is given the report's document before Run, and the dialog opens only
        ' after Run has finished.
        My.Forms.frmView.Viewer1.Document = rpt_.Document

        rpt_.Run()

        CntFP.mcntFPintPbar(1) = 100
        CntFP.cntsubFP_Disp(6)

        ' Only a Yes from the preview returns True; any other dialog result returns False. This
        ' function changes nothing in the database; the print flag is updated by
        ' fncUpdatePrintFlg.
        If My.Forms.frmView.ShowDialog() = DialogResult.Yes Then
            '印刷実行へ
            Return True
        Else
            '印刷中止
            Return False
        End If

    End Function

    Public Function fncMakePrintSQL(ByVal intTenpo As Integer) As String

        ' Builds the query for slips waiting to be printed at one store. It joins detail rows A
        ' (SITZM) to header G (SITZT) on eight key columns and keeps only rows with BGYO 0, the
        ' configured company, the given store, DENPR 1, a DELDATE of 0 or 99999999, and this
        ' terminal's number. The name tables are joined with (+) outer joins, so a missing master
        ' row gives NULL, which NVL turns into a space or 0.
        Dim strSQL As String
        strSQL = ""

        strSQL = strSQL & " SELECT "
        strSQL = strSQL & "   NVL(A.KUBN    ,0 ) AS KUBN    "
        strSQL = strSQL & "  ,NVL(A.TENPO   ,0 ) AS TENPO   "
        strSQL = strSQL & "  ,NVL(C.NM   ,' '  ) AS TENPO_NM "
        strSQL = strSQL & "  ,NVL(D.NM   ,' '  ) AS SIIRE_NM "
        strSQL = strSQL & "  ,NVL(A.DDATE   ,0 ) AS DDATE  "
        strSQL = strSQL & "  ,NVL(A.DENP    ,0 ) AS DENP   "
        strSQL = strSQL & "  ,NVL(G.MEMO  ,' ' ) AS MEMO "
        strSQL = strSQL & "  ,NVL(A.GYO     ,0 ) AS GYO    "
        strSQL = strSQL & "  ,NVL(A.TANTO   ,0 ) AS TANTO  "
        strSQL = strSQL & "  ,NVL(E.NM   ,' '  ) AS TANTO_NM "
        strSQL = strSQL & "  ,NVL(A.JAN     ,0 ) AS JAN    "
        strSQL = strSQL & "  ,NVL(A.BUMON   ,0 ) AS BUMON  "
        strSQL = strSQL & "  ,NVL(B.NM     ,' ') AS JAN_NM "
        strSQL = strSQL & "  ,NVL(F.NM     ,' ') AS BUMON_NM "
        strSQL = strSQL & "  ,NVL(A.KOSU    ,0 ) AS KOSU   "
        strSQL = strSQL & "  ,NVL(A.DKINN   ,0 ) AS DKINN  "
        strSQL = strSQL & "  ,NVL(A.UKINN   ,0 ) AS UKINN  "
        strSQL = strSQL & "  ,NVL(A.DKEIN   ,0 ) AS DKEIN  "
        strSQL = strSQL & "  ,NVL(A.UKEIN   ,0 ) AS UKEIN  "
        strSQL = strSQL & "  ,NVL(A.HINBAN ,' ') AS HINBAN "
        ' These aliases match the columns fncPrint creates. subSetColorSizeNM overwrites them
        ' unless the matching name-type flag is True.
        strSQL = strSQL & "  ,NVL(A.COLOR ,' ' ) AS COLOR_NM "
        strSQL = strSQL & "  ,NVL(A.SSIZE ,' ' ) AS SIZE_NM "
        strSQL = strSQL & "  ,NVL(A.COLONO  ,0 ) AS COLONO "
        strSQL = strSQL & "  ,NVL(A.SIZENO  ,0 ) AS SIZENO "
        ' The header totals repeat on every detail row of the same slip, because each detail row
        ' is joined to its header.
        strSQL = strSQL & "  ,NVL(G.TKOSU    ,0 ) AS TKOSU   "
        strSQL = strSQL & "  ,NVL(G.TDKEIN   ,0 ) AS TDKEIN  "
        strSQL = strSQL & "  ,NVL(G.TUKEIN   ,0 ) AS TUKEIN  "
        strSQL = strSQL & " FROM SITZM A, SYOHN B, TENPO C, SIIRE D, TANTO E, BUMON F, SITZT G"
        strSQL = strSQL & " WHERE "
        strSQL = strSQL & "      A.KAISYA  = G.KAISYA "
        strSQL = strSQL & "  AND A.S_DATE  = G.S_DATE "
        strSQL = strSQL & "  AND A.TENPO  = G.TENPO "
        strSQL = strSQL & "  AND A.KUBN  = G.KUBN "
        strSQL = strSQL & "  AND A.SIIRE  = G.SIIRE "
        strSQL = strSQL & "  AND A.SEQ  = G.SEQ "
        strSQL = strSQL & "  AND A.DDATE  = G.DDATE "
        strSQL = strSQL & "  AND A.DENP  = G.DENP "
        strSQL = strSQL & "  AND A.BGYO = 0 "
        ' The numbers are joined into the SQL as text from the Integer values, not passed as
        ' parameters.
        strSQL = strSQL & "  AND G.KAISYA = " & gintIni会社.ToString()
        strSQL = strSQL & "  AND G.TENPO = " & intTenpo.ToString()
        strSQL = strSQL & "  AND G.DENPR = 1 "
        strSQL = strSQL & "  AND (G.DELDATE = 0 OR G.DELDATE = 99999999)"
        strSQL = strSQL & "  AND G.TNMTNO = " & gintIni端末.ToString()

        strSQL = strSQL & "  AND A.KAISYA = B.KAISYA(+)"
        ' When the lock is 1, goods names come from the SYOHN rows of store 0; otherwise they come
        ' from the slip's own store. For example, a slip from store 12 looks up B.TENPO 12
        ' normally and B.TENPO 0 under the lock.
        If gintSyohnTenpoLock = 1 Then
            strSQL = strSQL & "  AND 0 = B.TENPO(+)"
        Else
            strSQL = strSQL & "  AND A.TENPO  = B.TENPO(+)"
        End If

        strSQL = strSQL & "  AND A.JAN    = B.CD(+)"
        strSQL = strSQL & "  AND A.KAISYA = C.KAISYA(+)"
        strSQL = strSQL & "  AND A.TENPO = C.CD(+)"
        strSQL = strSQL & "  AND A.KAISYA = D.KAISYA(+)"
        strSQL = strSQL & "  AND A.SIIRE = D.CD(+)"
        strSQL = strSQL & "  AND A.KAISYA = E.KAISYA(+)"
        strSQL = strSQL & "  AND A.TANTO = E.CD(+)"
        strSQL = strSQL & "  AND A.KAISYA = F.KAISYA(+)"
        strSQL = strSQL & "  AND A.BUMON  = F.CD(+)"

        ' Sorting by KUBN, store, supplier, slip date, slip number and line fixes the order in
        ' which the report receives the rows.
        strSQL = strSQL & " ORDER BY A.KUBN, A.TENPO, A.SIIRE, A.DDATE, A.DENP, A.GYO "
        Return strSQL

    End Function

    Public Function fncMakeNowSQL() As String
        Dim strSQL As String
        ' Uses the same select list and joins as fncMakePrintSQL, but picks one slip by the key in
        ' gobjSITZ.mudtKey and has no print-flag or terminal condition. The slip is therefore
        ' selected whether or not its DENPR is 1, and mudtKey must be filled before calling.
        strSQL = ""

        strSQL = strSQL & " SELECT "
        strSQL = strSQL & "   NVL(A.KUBN    ,0 ) AS KUBN    "
        strSQL = strSQL & "  ,NVL(A.TENPO   ,0 ) AS TENPO   "
        strSQL = strSQL & "  ,NVL(C.NM   ,' '  ) AS TENPO_NM "
        strSQL = strSQL & "  ,NVL(D.NM   ,' '  ) AS SIIRE_NM "
        strSQL = strSQL & "  ,NVL(A.DDATE   ,0 ) AS DDATE  "
        strSQL = strSQL & "  ,NVL(A.DENP    ,0 ) AS DENP   "
        strSQL = strSQL & "  ,NVL(G.MEMO  ,' ' ) AS MEMO "
        strSQL = strSQL & "  ,NVL(A.GYO     ,0 ) AS GYO    "
        strSQL = strSQL & "  ,NVL(A.TANTO   ,0 ) AS TANTO  "
        strSQL = strSQL & "  ,NVL(E.NM   ,' '  ) AS TANTO_NM "
        strSQL = strSQL & "  ,NVL(A.JAN     ,0 ) AS JAN    "
        strSQL = strSQL & "  ,NVL(A.BUMON   ,0 ) AS BUMON  "
        strSQL = strSQL & "  ,NVL(B.NM     ,' ') AS JAN_NM "
        strSQL = strSQL & "  ,NVL(F.NM     ,' ') AS BUMON_NM "
        strSQL = strSQL & "  ,NVL(A.KOSU    ,0 ) AS KOSU   "
        strSQL = strSQL & "  ,NVL(A.DKINN   ,0 ) AS DKINN  "
        strSQL = strSQL & "  ,NVL(A.UKINN   ,0 ) AS UKINN  "
        strSQL = strSQL & "  ,NVL(A.DKEIN   ,0 ) AS DKEIN  "
        strSQL = strSQL & "  ,NVL(A.UKEIN   ,0 ) AS UKEIN  "
        strSQL = strSQL & "  ,NVL(A.HINBAN ,' ') AS HINBAN "
        strSQL = strSQL & "  ,NVL(A.COLOR ,' ' ) AS COLOR_NM "
        strSQL = strSQL & "  ,NVL(A.SSIZE ,' ' ) AS SIZE_NM "
        strSQL = strSQL & "  ,NVL(A.COLONO  ,0 ) AS COLONO "
        strSQL = strSQL & "  ,NVL(A.SIZENO  ,0 ) AS SIZENO "
        strSQL = strSQL & "  ,NVL(G.TKOSU    ,0 ) AS TKOSU   "
        strSQL = strSQL & "  ,NVL(G.TDKEIN   ,0 ) AS TDKEIN  "
        strSQL = strSQL & "  ,NVL(G.TUKEIN   ,0 ) AS TUKEIN  "
        strSQL = strSQL & " FROM SITZM A, SYOHN B, TENPO C, SIIRE D, TANTO E, BUMON F, SITZT G"
        strSQL = strSQL & " WHERE "
        strSQL = strSQL & "      A.KAISYA  = G.KAISYA "
        strSQL = strSQL & "  AND A.S_DATE  = G.S_DATE "
        strSQL = strSQL & "  AND A.TENPO  = G.TENPO "
        strSQL = strSQL & "  AND A.KUBN  = G.KUBN "
        strSQL = strSQL & "  AND A.SIIRE  = G.SIIRE "
        strSQL = strSQL & "  AND A.SEQ  = G.SEQ "
        strSQL = strSQL & "  AND A.DDATE  = G.DDATE "
        strSQL = strSQL & "  AND A.DENP  = G.DENP "
        strSQL = strSQL & "  AND A.BGYO = 0 "
        strSQL = strSQL & "  AND G.KAISYA = " & gintIni会社.ToString()
        strSQL = strSQL & "  AND (G.DELDATE = 0 OR G.DELDATE = 99999999)"
        ' The seven key values from mudtKey are joined in as text, together covering S_DATE,
        ' store, KUBN, supplier, slip date, slip number and SEQ.
        strSQL = strSQL & "  AND G.S_DATE   = " & gobjSITZ.mudtKey.intS_DATE.ToString() ' システム日付（ある＞処理日付ShonD)
        strSQL = strSQL & "  AND G.TENPO   = " & gobjSITZ.mudtKey.intTENPO.ToString() ' 店舗コード
        strSQL = strSQL & "  AND G.KUBN   = " & gobjSITZ.mudtKey.intKUBN.ToString() ' 区分
        strSQL = strSQL & "  AND G.SIIRE   = " & gobjSITZ.mudtKey.intSIIRE.ToString()   ' 仕入先コード
        strSQL = strSQL & "  AND G.DDATE   = " & gobjSITZ.mudtKey.intDDATE.ToString()   ' 伝票日付
        strSQL = strSQL & "  AND G.DENP   = " & gobjSITZ.mudtKey.intDENP.ToString() ' 伝票番号
        strSQL = strSQL & "  AND G.SEQ   = " & gobjSITZ.mudtKey.intSEQ.ToString() ' ＳＥＱ

        strSQL = strSQL & "  AND A.KAISYA = B.KAISYA(+)"
        ' Applies the same store-0 rule for goods names as fncMakePrintSQL.
        If gintSyohnTenpoLock = 1 Then
            strSQL = strSQL & "  AND 0 = B.TENPO(+)"
        Else
            strSQL = strSQL & "  AND A.TENPO  = B.TENPO(+)"
        End If

        strSQL = strSQL & "  AND A.JAN    = B.CD(+)"
        strSQL = strSQL & "  AND A.KAISYA = C.KAISYA(+)"
        strSQL = strSQL & "  AND A.TENPO = C.CD(+)"
        strSQL = strSQL & "  AND A.KAISYA = D.KAISYA(+)"
        strSQL = strSQL & "  AND A.SIIRE = D.CD(+)"
        strSQL = strSQL & "  AND A.KAISYA = E.KAISYA(+)"
        strSQL = strSQL & "  AND A.TANTO = E.CD(+)"
        strSQL = strSQL & "  AND A.KAISYA = F.KAISYA(+)"
        strSQL = strSQL & "  AND A.BUMON  = F.CD(+)"



        strSQL = strSQL & " ORDER BY A.KUBN, A.TENPO, A.SIIRE, A.DDATE, A.DENP, A.GYO "
        Return strSQL
    End Function

    ' ###0183Up Str
    Private Sub subSetColorSizeNM(ByRef dtbPrint As DataTable)

        ' Changes each row of the table in place: names first, then signs, one row at a time.
        Dim dtrPrint As DataRow
        Dim intKUBN As Integer

        For Each dtrPrint In dtbPrint.Rows
            If gblnColorNameType = False Then
                ' Looks the color name up by COLONO in gdtbColor through modH0322MF_Get's lookup.
                dtrPrint("COLOR_NM") = modH0322MF_Get.fncGetNM_MyTable(modH0322MF_Get.gdtbColor, dtrPrint("COLONO"))
            End If
            If gblnSizeNameType = False Then
                ' Size names are read from the name master with main key 6 and SIZENO as the sub
                ' key. An unknown size gives an empty name.
                dtrPrint("SIZE_NM") = fncGetSIZE_NM(6, CInt(dtrPrint("SIZENO")))
            End If

            ' For KUBN 2 or 12, the quantity and the two amounts are negated on both the detail
            ' and the header totals. For example, KOSU 5 and DKEIN 1200 become -5 and -1200, and
            ' TKOSU 20 becomes -20. Every other KUBN value keeps its signs.
            intKUBN = CInt(dtrPrint("KUBN"))

            '--------------------------------------------------------------------------------------------------------------------
            '前伝票の場合、プラスマイナスを反らせる
            '--------------------------------------------------------------------------------------------------------------------
            If intKUBN = 2 OrElse intKUBN = 12 Then
                dtrPrint("KOSU") = -1 * CInt(dtrPrint("KOSU"))
                dtrPrint("DKEIN") = -1D * CDec(dtrPrint("DKEIN"))
                dtrPrint("UKEIN") = -1D * CDec(dtrPrint("UKEIN"))

                dtrPrint("TKOSU") = -1 * CInt(dtrPrint("TKOSU"))
                dtrPrint("TDKEIN") = -1D * CDec(dtrPrint("TDKEIN"))
                dtrPrint("TUKEIN") = -1D * CDec(dtrPrint("TUKEIN"))
            End If

        Next dtrPrint
    End Sub
    ' ###0183Up End

    Public Function fncUpdatePrintFlg(ByVal CntFP As cntFkeyPanel.cntFkeyPanel) As Boolean

        ' Shows a status text, sets the company and program ID on gobjSITZ, then returns the
        ' update result for this terminal number, the same terminal that fncMakePrintSQL filters
        ' on.
        CntFP.mcntFPstrMsg = " 印刷済フラグ更新中・・・"
        CntFP.cntsubFP_Disp(5)
        CntFP.Refresh()

        With gobjSITZ
            .mintKaisya = gintIni会社 ' 会社
            .mstrPGMID = gstrPGMID ' プログラムID
        End With

        Return gobjSITZ.FncSITZ_Update_DENPR(gintIni端末)

    End Function

    '''<summary>バラ商品検索</summary>
    '''<param name="intTenpo">入力した店舗番号</param>
    '''<param name="lngJAN">JAN コード</param>
    '''<remarks></remarks>
    Public Function fncCheck_Bara(ByVal intTenpo As Integer, ByVal lngJAN As Long) As String
        ' Returns no text when the set has components and each one exists as a goods record;
        ' otherwise it returns the first error message. The set lookup uses store 0 under the
        ' store lock and the entered store otherwise.
        Dim intNow As Integer = 0
        Dim intMax As Integer
        With gobjSETMF
            .mintKaisya = gintIni会社
            .mintTenpo = intTenpo
            .mlngCd = lngJAN
            '--------------------------------------------------------------------------------------------------------------------
            '商品選択PG上のロック用に追加
            '--------------------------------------------------------------------------------------------------------------------
            If gintSyohnTenpoLock = 1 Then
                .mintTenpo = 0
            End If
        End With

        ' fncGetAll returns the number of components, and zero or a negative value ends the check.
        ' The loop then reads mudtSETMF from index 1, so with 3 components it checks elements 1
        ' through 3 and stops at the first one that is missing.
        intMax = gobjSETMF.fncGetAll()
        If intMax <= 0 Then
            Return "セットマスターにバラ商品の登録がありません。"
        End If

        For intNow = 1 To intMax
            '' 商品存在確認
            With gobjSYOHN
                .mintKaisya = gintIni会社
                ' The goods check is passed the entered store even under the lock; gobjSYOHN
                ' received the lock switch in fncInitDB.
                .mintTenpo = intTenpo
                .mlngCd = gobjSETMF.mudtSETMF(intNow).mlngJAN
            End With
            If gobjSYOHN.fncSyohn_Check() = False Then
                Return "商品マスターに該当バラ商品の登録がありません。"
            End If
        Next
        Return ""
    End Function

    '###012 Add Str
    Public Function fncGetSIZE_NM(ByVal intMainKey As Integer, ByVal intSIZENO As Integer) As String

        ' Sets company, main key and sub key on the shared name object, then returns its name when
        ' fncSname_Check succeeds, or an empty string otherwise.
        With gobjSName
            .mintKaisya = gintIni会社
            .mintMain = intMainKey
            .mlngSub = intSIZENO
        End With
        If gobjSName.fncSname_Check() Then
            Return gobjSName.mstrSname_Name
        Else
            Return ""
        End If
    End Function
    '###012 Add End

    ''' <summary>書込み用</summary>
    ''' <param name="strSQL">SQL文</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function oraWrite(ByVal strSQL As String, Optional ByVal oraTransaction As Oracle.DataAccess.Client.OracleTransaction = Nothing) As Integer
        ' Runs the SQL as a non-query on the shared connection, joined to the transaction when one
        ' is passed. It returns the affected row count, or -1 after logging the SQL when execution
        ' throws. The exception is swallowed, so callers must test for -1.
        Dim Cmd As Oracle.DataAccess.Client.OracleCommand
        Dim lngCNT As Integer = 0    ' Integer型に修正　2000.11.07
        Cmd = New Oracle.DataAccess.Client.OracleCommand
        Try
            With Cmd
                .CommandType = CommandType.Text
                .CommandText = strSQL
                .Connection = gobjCommDB.mcnnMate
                If oraTransaction IsNot Nothing Then .Transaction = oraTransaction
            End With
            lngCNT = Cmd.ExecuteNonQuery()
        Catch ex As Exception
            gobjCommDB.psbログ出力ERR_LOG(gstrPGMID, strSQL, Nothing)
            lngCNT = -1
        End Try
        ' Runs after the Try block, so the command is disposed on success and after a caught
        ' exception.
        Cmd.Dispose()
        Return lngCNT
    End Function

    ''' <summary>読み込み用</summary>
    ''' <param name="strSQL">SQL文</param>
    ''' <param name="drdMate">リーダー</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Read(ByVal strSQL As String, ByRef drdMate As Oracle.DataAccess.Client.OracleDataReader) As Integer
        ' Returns 0 when the reader is created and -1 after logging the SQL when creating it
        ' throws; it never returns a row count. On failure drdMate keeps its previous value. The
        ' reader is left open for the caller, who owns it and must close it.
        Dim Cmd As Oracle.DataAccess.Client.OracleCommand
        Dim lngCNT As Integer = 0    ' Integer型に修正　2000.11.07
        Cmd = New Oracle.DataAccess.Client.OracleCommand
        Try
            With Cmd
                .CommandText = strSQL
                .Connection = gobjCommDB.mcnnMate
            End With
            drdMate = Cmd.ExecuteReader
        Catch ex As Exception
            gobjCommDB.psbログ出力ERR(gstrPGMID, strSQL, Nothing)
            lngCNT = -1
        Finally
            ' Disposing the command in Finally leaves the reader that was already handed back
            ' through drdMate open.
            Cmd.Dispose()
        End Try
        Return lngCNT
    End Function

End Module
