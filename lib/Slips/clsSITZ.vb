Option Strict Off
Option Explicit On
Imports Oracle.DataAccess.Client

Namespace clsSITZ

    ''' <summary>仕入伝票: header SITZT, lines SITZM; a line taken from an order writes its receipt back to HACYU.</summary>
    Public Class ClsSITZ

        ''' <summary>伝票キー (0 = any value in FncSITZ_Check_SEQ / FncSITZ_SEQ_Get)</summary>
        Public Structure Data_Key
            ''' <summary>
            ''' Reads and writes purchase slips: a header row in SITZT plus line rows in SITZM
            ''' sharing an eight-column key (company, processing date, store, KUBN, supplier, slip
            ''' date, slip number, SEQ). A caller usually narrows mudtKey with FncSITZ_Check_SEQ or
            ''' FncSITZ_SEQ_Get, loads the slip with FncSITZ_DATA_Get, which also remembers the read
            ''' key privately, edits mudtT, mudtM, mudtMB and their counts, and then calls the
            ''' insert, update or delete method. All three go through fncSyori, which in one
            ''' transaction pushes the lines' order receipts to HACYU, removes the slip that was
            ''' read and writes the new one. Each statement is kept in mstrSQL so an error can be
            ''' logged with it.
            ''' </summary>
            Public intKAISYA As Integer
            Public intS_DATE As Integer     ' 処理日付
            Public intTENPO As Integer
            Public intKUBN As Integer
            Public intSIIRE As Integer
            Public intDDATE As Integer      ' 伝票日付
            Public intDENP As Integer
            ''' <summary>
            ''' Not matched by the wildcard searches; fncSyori sets it to the next free number per
            ''' company and S_DATE on insert and restores the read value on update.
            ''' </summary>
            Public intSEQ As Integer
        End Structure

        ''' <summary>明細 1 行 (SITZM; intH* = the order line it came from and its receipt, work flags for the screen)</summary>
        Public Structure Data_M
            ''' <summary>
            ''' Copy of the stored GYO made on read; the writer never stores it.
            ''' </summary>
            Public intLine As Integer
            ''' <summary>
            ''' Only the value read back; fncWriteM renumbers GYO from 1 on every save, so a gap
            ''' left by a removed line closes up.
            ''' </summary>
            Public intGYO As Integer
            ''' <summary>
            ''' FncSITZ_DATA_Get reads only rows with BGYO 0; other values are written as given but
            ''' are not read back by this class.
            ''' </summary>
            Public intBGYO As Integer
            Public intMGyo As Integer
            Public intMKUBN As Integer
            Public lngTANTO As Long
            Public intMAKER As Integer
            Public intBUMON As Integer
            Public lngJAN As Long
            Public strNAME As String
            Public strHINBAN As String
            Public intCOLONO As Integer
            Public strCOLONAME As String
            Public intSIZENO As Integer
            Public strSIZENAME As String
            Public intSIZEPAT As Integer
            Public intKISETU As Integer
            Public strKISETUNM As String
            Public intTOKUBAI As Integer
            Public intHAHOU As Integer
            Public intITAK As Integer
            Public intTAXKUBN As Integer
            Public intSIRTAX As Integer
            Public decKOSU As Decimal
            Public decDKIN As Decimal
            Public decDKINS As Decimal
            Public decDKINN As Decimal
            Public decUKIN As Decimal
            Public decUKINS As Decimal
            Public decUKINN As Decimal
            Public decDKEI As Decimal
            Public decDKEIS As Decimal
            Public decDKEIN As Decimal
            Public decUKEI As Decimal
            Public decUKEIS As Decimal
            Public decUKEIN As Decimal
            Public decKKEI As Decimal
            Public decKKEIS As Decimal
            Public decKKEIN As Decimal
            Public decPKEIN As Decimal
            Public intGENKA As Integer
            Public intPRES As Integer
            Public decTEIKA As Decimal
            Public decTAGTEIKA As Decimal
            Public intKIKAKCD1 As Integer
            Public intKIKAKCD2 As Integer
            Public intKIKAKCD3 As Integer
            Public intKIKAKCD4 As Integer
            Public intKIKAKCD5 As Integer
            Public intKIKAKCD6 As Integer
            Public intHINKUBN1 As Integer
            Public intHINKUBN2 As Integer
            Public intZKOSIN As Integer
            Public intLABELNO As Integer
            Public intNDATE As Integer
            Public intNDATE1 As Integer
            Public intSIENDDATE As Integer
            ''' <summary>
            ''' intHSDate to intHGyo point at the order line (KUBN 1) the receipt is written to;
            ''' intHDenp or intHGyo 0 means the line has no order link.
            ''' </summary>
            Public intHSDate As Integer
            Public intHTenpo As Integer
            Public intHSiire As Integer
            Public intHDenp As Integer
            Public intHGyo As Integer
            ''' <summary>
            ''' The four intHSI fields arrive from the HACYU join on read and are written back to
            ''' that order line by subWriteHACYU on every save.
            ''' </summary>
            Public intHSIDate As Integer
            Public intHSIKosu As Integer
            Public intHSIDenp As Integer
            Public intHSIENDDate As Integer
            ''' <summary>
            ''' Non-zero keeps the line out of SITZM; for a slip being replaced or deleted its order
            ''' receipt is still written.
            ''' </summary>
            Public intchkDelete As Integer
            Public intERR As Integer
            Public intJAN_Flag As Integer
            Public intTAG_Flag As Integer
            Public intHINBAN_Flag As Integer
            Public intALL_DKIN_Chg As Integer
            Public lngJan_Old As Long
            Public decZKOSU_Old As Decimal
            Public decZDKEI_Old As Decimal
            Public decZUKEI_Old As Decimal
        End Structure

        ''' <summary>伝票合計 (SITZT)</summary>
        Public Structure Data_T
            ''' <summary>
            ''' Overwritten by subWriteT with the GYO of the last line written.
            ''' </summary>
            Public intGYO As Integer
            ''' <summary>
            ''' Read from SITZT, but the header is written with mlngTANTO instead.
            ''' </summary>
            Public lngTANTO As Long
            Public decTKOSU As Decimal
            Public decTDKEI As Decimal
            Public decTDKEIS As Decimal
            Public decTDKEIN As Decimal
            Public decTUKEI As Decimal
            Public decTUKEIS As Decimal
            Public decTUKEIN As Decimal
            Public decTKKEI As Decimal
            Public decTKKEIS As Decimal
            Public decTKKEIN As Decimal
            Public decTPKEIN As Decimal
            Public decSZEI_TAISYO_D As Decimal
            Public decSZEI_TAISYO_U As Decimal
            Public decSZEI_TAISYO_K As Decimal
            Public decUZEI_TAISYO_D As Decimal
            Public decUZEI_TAISYO_U As Decimal
            Public decHZEI_TAISYO_D As Decimal
            Public decHZEI_TAISYO_U As Decimal
            Public decNEBIKI As Decimal
            Public decSORYO As Decimal
            Public decTAXKIN As Decimal
            Public decTAXKKIN As Decimal
            Public intITAK As Integer
            Public decSKEI As Decimal
            Public lngTEGATA As Long
            Public intTEDATE As Integer
            Public decTESURYO As Decimal
            Public lngZAN As Long
            Public strMEMO As String
            ''' <summary>
            ''' FncSITZ_Update_DENPR sets it to 0 in the table; new headers store whatever this
            ''' field holds.
            ''' </summary>
            Public intDENPR As Integer
        End Structure

        ''' <summary>
        ''' Search key for the lookups and the key under which fncSyori writes; the company always
        ''' comes from mintKaisya.
        ''' </summary>
        Public mudtKey As Data_Key
        Public mudtM() As Data_M = New Data_M(0) {}     ' lines 1 to mintM_udt_Max (written) / mintM_Raed_Max (read)
        Public mudtMB() As Data_M = New Data_M(0) {}    ' added lines 1 to mintMB_udt_Max, written after mudtM
        Public mudtT As Data_T
        Public mintKaisya As Integer
        ''' <summary>
        ''' Terminal number stored on every header written and on each order line updated.
        ''' </summary>
        Public mintTNMTNO As Integer
        ''' <summary>
        ''' Staff stored as the header's TANTO on save.
        ''' </summary>
        Public mlngTANTO As Long
        ''' <summary>
        ''' Stored as PGMID on written rows; error logs use mobjcommDB.mstrPGMID instead.
        ''' </summary>
        Public mstrPGMID As String = ""
        ''' <summary>
        ''' mintM_udt_Max and mintMB_udt_Max bound what fncSyori writes; the caller must set them,
        ''' since a load only sets mintM_Raed_Max.
        ''' </summary>
        Public mintM_udt_Max As Integer
        Public mintMB_udt_Max As Integer
        Public mintM_Raed_Max As Integer
        ''' <summary>
        ''' A new transaction is begun on every fncSyori call; with blnCommit False it is left open
        ''' in this field for the caller to finish.
        ''' </summary>
        Public mtrnOracle As OracleTransaction
        Public mcnnMate As OracleConnection
        Public mobjcommDB As clsCommDB.mclsCommDB

        ' Key of the slip FncSITZ_DATA_Get read: the rows a change or delete replaces.
        Private mudtKeyRead As Data_Key
        ''' <summary>
        ''' subLogErr logs this text, so each method assigns it before running the statement that
        ''' may fail.
        ''' </summary>
        Private mstrSQL As String = ""

        ''' <summary>
        ''' {0} is filled with "" for plain tables or "A." for the joined line query, e.g. "
        ''' A.KAISYA = :KAISYA AND A.S_DATE = :S_DATE ..."; every placeholder matches a name
        ''' fncKeyPrm supplies.
        ''' </summary>
        Private Const C_KEY As String = " {0}KAISYA = :KAISYA AND {0}S_DATE = :S_DATE AND {0}TENPO = :TENPO AND {0}KUBN = :KUBN" &
            " AND {0}SIIRE = :SIIRE AND {0}DDATE = :DDATE AND {0}DENP = :DENP AND {0}SEQ = :SEQ"
        Private Const C_LIVE As String = " (DELDATE = 0 OR DELDATE = 99999999)"      ' live, as the print queries take it

        ''' <summary>
        ''' Gives the eight key pairs under C_KEY's names; KAISYA is taken from mintKaisya, so
        ''' udtKey.intKAISYA has no effect on the match.
        ''' </summary>
        Private Function fncKeyPrm(ByVal udtKey As Data_Key) As Object()
            With udtKey
                Return New Object() {"KAISYA", mintKaisya, "S_DATE", .intS_DATE, "TENPO", .intTENPO, "KUBN", .intKUBN,
                                     "SIIRE", .intSIIRE, "DDATE", .intDDATE, "DENP", .intDENP, "SEQ", .intSEQ}
            End With
        End Function

        ''' <summary>
        ''' Logs under the common DB's program id together with the last statement set in mstrSQL.
        ''' </summary>
        Private Sub subLogErr(ByVal ex As Exception)
            mobjcommDB.psbログ出力ERR(mobjcommDB.mstrPGMID, mstrSQL, ex)
        End Sub

        ''' <summary>The live slips matching mudtKey (a 0 field matches any value); SEQ is not compared.</summary>
        Private Function fncSelectMatch() As DataTable
            ' Company and liveness are always required; the other key fields are added through
            ' subKeyWhere.
            Dim strWhere As String = " WHERE KAISYA = :KAISYA AND" & C_LIVE
            Dim lstPrm As New List(Of Object) From {"KAISYA", mintKaisya}
            With mudtKey
                subKeyWhere(strWhere, lstPrm, "S_DATE", .intS_DATE)
                subKeyWhere(strWhere, lstPrm, "TENPO", .intTENPO)
                subKeyWhere(strWhere, lstPrm, "KUBN", .intKUBN)
                subKeyWhere(strWhere, lstPrm, "SIIRE", .intSIIRE)
                subKeyWhere(strWhere, lstPrm, "DDATE", .intDDATE)
                subKeyWhere(strWhere, lstPrm, "DENP", .intDENP)
            End With
            ' Newest first: among matches the later S_DATE comes first and, on the same S_DATE,
            ' the higher SEQ, so row 0 is the most recent entry.
            mstrSQL = "SELECT S_DATE, TENPO, KUBN, SIIRE, DDATE, DENP, SEQ FROM SITZT" & strWhere &
                      " ORDER BY S_DATE DESC, SEQ DESC"
            Return fncTable(mcnnMate, mstrSQL, lstPrm.ToArray())
        End Function

        ''' <summary>伝票件数: how many live slips match mudtKey (0 fields match any); -1 on error.</summary>
        Public Function FncSITZ_Check_SEQ() As Integer
            Try
                ' Slips that differ only in SEQ are counted separately, so a result above 1 means
                ' the partial key fits more than one slip.
                Return fncSelectMatch().Rows.Count
            Catch ex As Exception
                subLogErr(ex)
                Return -1
            End Try
        End Function

        ''' <summary>Completes mudtKey from the (first) slip matching it; False when none.</summary>
        Public Function FncSITZ_SEQ_Get() As Boolean
            Try
                Dim dtb As DataTable = fncSelectMatch()
                ' No match returns False and leaves mudtKey as given.
                If dtb.Rows.Count = 0 Then Return False
                Dim r As DataRow = dtb.Rows(0)
                With mudtKey
                    .intKAISYA = mintKaisya
                    .intS_DATE = N(r("S_DATE")) : .intTENPO = N(r("TENPO")) : .intKUBN = N(r("KUBN"))
                    ' SEQ is filled too, which FncSITZ_DATA_Get needs since it compares all eight
                    ' key fields exactly.
                    .intSIIRE = N(r("SIIRE")) : .intDDATE = N(r("DDATE")) : .intDENP = N(r("DENP")) : .intSEQ = N(r("SEQ"))
                End With
                Return True
            Catch ex As Exception
                subLogErr(ex)
                Return False
            End Try
        End Function

        ''' <summary>Reads the slip of the full mudtKey: header into mudtT, lines into mudtM(1 to mintM_Raed_Max).</summary>
        Public Function FncSITZ_DATA_Get() As Boolean
            Try
                ' Unlike the search methods, no field is a wildcard here: a 0 in mudtKey must
                ' equal 0 in the table.
                mstrSQL = "SELECT * FROM SITZT WHERE" & String.Format(C_KEY, "") & " AND" & C_LIVE
                Dim dtb As DataTable = fncTable(mcnnMate, mstrSQL, fncKeyPrm(mudtKey))
                ' Without a header the method returns False before touching mudtT, mudtM or the
                ' remembered key.
                If dtb.Rows.Count = 0 Then Return False
                Dim r As DataRow = dtb.Rows(0)
                ' A fresh Data_T drops values left from a previous slip before the columns are
                ' copied in.
                mudtT = New Data_T
                With mudtT
                    .intGYO = N(r("GYO")) : .lngTANTO = N(r("TANTO")) : .decTKOSU = N(r("TKOSU"))
                    .decTDKEI = N(r("TDKEI")) : .decTDKEIS = N(r("TDKEIS")) : .decTDKEIN = N(r("TDKEIN"))
                    .decTUKEI = N(r("TUKEI")) : .decTUKEIS = N(r("TUKEIS")) : .decTUKEIN = N(r("TUKEIN"))
                    .decTKKEI = N(r("TKKEI")) : .decTKKEIS = N(r("TKKEIS")) : .decTKKEIN = N(r("TKKEIN"))
                    .decTPKEIN = N(r("TPKEIN"))
                    .decSZEI_TAISYO_D = N(r("SZEI_TAISYO_D")) : .decSZEI_TAISYO_U = N(r("SZEI_TAISYO_U"))
                    .decSZEI_TAISYO_K = N(r("SZEI_TAISYO_K"))
                    .decUZEI_TAISYO_D = N(r("UZEI_TAISYO_D")) : .decUZEI_TAISYO_U = N(r("UZEI_TAISYO_U"))
                    .decHZEI_TAISYO_D = N(r("HZEI_TAISYO_D")) : .decHZEI_TAISYO_U = N(r("HZEI_TAISYO_U"))
                    .decNEBIKI = N(r("NEBIKI")) : .decSORYO = N(r("SORYO")) : .decTAXKIN = N(r("TAXKIN"))
                    .decTAXKKIN = N(r("TAXKKIN")) : .intITAK = N(r("ITAK")) : .decSKEI = N(r("SKEI"))
                    .lngTEGATA = N(r("TEGATA")) : .intTEDATE = N(r("TEDATE")) : .decTESURYO = N(r("TESURYO"))
                    .lngZAN = N(r("ZAN")) : .strMEMO = S(r("MEMO")) : .intDENPR = N(r("DENPR"))
                End With

                ' Each line comes with what its order line has received so far (as subToMeisaiFromObjHacy gives it).
                mstrSQL = "SELECT A.*, NVL(H.SIKOSU, 0) AS H_SIKOSU, NVL(H.SIDATE, 0) AS H_SIDATE, NVL(H.SIDENP, 0) AS H_SIDENP," &
                    " NVL(H.SIENDDATE, 0) AS H_SIENDDATE FROM SITZM A LEFT JOIN HACYU H ON H.KAISYA = A.KAISYA" &
                    " AND H.S_DATE = A.HSDATE AND H.TENPO = A.HTENPO AND H.KUBN = 1 AND H.SIIRE = A.HSIIRE" &
                    " AND H.DENP = A.HDENP AND H.GYO = A.HGYO WHERE" & String.Format(C_KEY, "A.") & " AND A.BGYO = 0 ORDER BY A.GYO"
                ' The LEFT JOIN keeps lines with no matching order line, whose H_ columns become 0
                ' through NVL; only BGYO 0 lines are read, in GYO order.
                dtb = fncTable(mcnnMate, mstrSQL, fncKeyPrm(mudtKey))
                ' Element 0 is a blank so the lines sit at 1 to n.
                Dim lstM As New List(Of Data_M) From {New Data_M}
                For Each r In dtb.Rows
                    lstM.Add(fncReadM(r))
                Next
                mudtM = lstM.ToArray()
                mintM_Raed_Max = dtb.Rows.Count
                mudtKey.intKAISYA = mintKaisya
                ' The read key is remembered only after header and lines both loaded, so update
                ' and delete act on exactly this slip even if mudtKey is changed afterwards.
                mudtKeyRead = mudtKey
                Return True
            Catch ex As Exception
                subLogErr(ex)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Expects the columns of the joined query in FncSITZ_DATA_Get, including the H_ aliases,
        ''' so it cannot be used on a plain SITZM row.
        ''' </summary>
        Private Function fncReadM(ByVal r As DataRow) As Data_M
            Dim udt As New Data_M
            With udt
                .intGYO = N(r("GYO")) : .intLine = .intGYO : .intBGYO = N(r("BGYO")) : .intMGyo = N(r("MGYO"))
                .intMKUBN = N(r("MKUBN")) : .lngTANTO = N(r("TANTO")) : .intMAKER = N(r("MAKER"))
                .intBUMON = N(r("BUMON")) : .lngJAN = N(r("JAN")) : .strNAME = S(r("NM"))
                .strHINBAN = S(r("HINBAN")) : .intCOLONO = N(r("COLONO")) : .strCOLONAME = S(r("COLOR"))
                .intSIZENO = N(r("SIZENO")) : .strSIZENAME = S(r("SSIZE")) : .intSIZEPAT = N(r("SIZEPAT"))
                .intKISETU = N(r("KISETU")) : .intTOKUBAI = N(r("TOKUBAI")) : .intHAHOU = N(r("HAHOU"))
                .intITAK = N(r("ITAK")) : .intTAXKUBN = N(r("TAXKUBN")) : .intSIRTAX = N(r("SIRTAX"))
                .decKOSU = N(r("KOSU"))
                .decDKIN = N(r("DKIN")) : .decDKINS = N(r("DKINS")) : .decDKINN = N(r("DKINN"))
                .decUKIN = N(r("UKIN")) : .decUKINS = N(r("UKINS")) : .decUKINN = N(r("UKINN"))
                .decDKEI = N(r("DKEI")) : .decDKEIS = N(r("DKEIS")) : .decDKEIN = N(r("DKEIN"))
                .decUKEI = N(r("UKEI")) : .decUKEIS = N(r("UKEIS")) : .decUKEIN = N(r("UKEIN"))
                .decKKEI = N(r("KKEI")) : .decKKEIS = N(r("KKEIS")) : .decKKEIN = N(r("KKEIN"))
                .decPKEIN = N(r("PKEIN")) : .intGENKA = N(r("GENKA")) : .intPRES = N(r("PRES"))
                .decTEIKA = N(r("TEIKA")) : .decTAGTEIKA = N(r("TAGTEIKA"))
                .intKIKAKCD1 = N(r("KIKAKCD1")) : .intKIKAKCD2 = N(r("KIKAKCD2")) : .intKIKAKCD3 = N(r("KIKAKCD3"))
                .intKIKAKCD4 = N(r("KIKAKCD4")) : .intKIKAKCD5 = N(r("KIKAKCD5")) : .intKIKAKCD6 = N(r("KIKAKCD6"))
                .intHINKUBN1 = N(r("HINKUBN1")) : .intHINKUBN2 = N(r("HINKUBN2")) : .intZKOSIN = N(r("ZKOSIN"))
                .intLABELNO = N(r("LABELNO")) : .intNDATE = N(r("NDATE")) : .intNDATE1 = N(r("NDATE1"))
                .intHSDate = N(r("HSDATE")) : .intHTenpo = N(r("HTENPO")) : .intHSiire = N(r("HSIIRE"))
                .intHDenp = N(r("HDENP")) : .intHGyo = N(r("HGYO"))
                .intHSIKosu = N(r("H_SIKOSU")) : .intHSIDate = N(r("H_SIDATE")) : .intHSIDenp = N(r("H_SIDENP"))
                .intHSIENDDate = N(r("H_SIENDDATE"))
            End With
            Return udt
        End Function

        ''' <summary>新規登録: header, the lines not ticked for deletion and their orders' receipts, in mtrnOracle.
        ''' blnCommit False leaves Commit/Rollback to the caller (who adds more to the same transaction).</summary>
        Public Function FncSITZ_Insert_Syori(ByVal blnCommit As Boolean) As Boolean
            ' Takes a new SEQ and removes nothing; ticked lines are neither stored nor written to
            ' their order.
            Return fncSyori(False, True, blnCommit)
        End Function

        ''' <summary>変更登録: replaces the slip read by FncSITZ_DATA_Get (keeping its SEQ) and updates the orders' receipts.</summary>
        Public Function FncSITZ_Update_Syori() As Boolean
            ' Needs a prior FncSITZ_DATA_Get: the old rows are found through the remembered key,
            ' and the new rows reuse its SEQ.
            Return fncSyori(True, True, True)
        End Function

        ''' <summary>削除: deletes the slip read by FncSITZ_DATA_Get and takes its quantities off the orders' receipts.</summary>
        Public Function FncSITZ_Delete_Syori() As Boolean
            ' Writes no new rows, but every linked line, ticked or not, still writes its order
            ' receipt before the slip rows go.
            Return fncSyori(True, False, True)
        End Function

        ''' <summary>In one transaction: blnOld removes the slip FncSITZ_DATA_Get read, blnNew writes mudtKey/mudtT/mudtM/mudtMB;
        ''' the order lines get the receipts SetUpdateHacyuInfo computed.</summary>
        Private Function fncSyori(ByVal blnOld As Boolean, ByVal blnNew As Boolean, ByVal blnCommit As Boolean) As Boolean
            Try
                ' Every statement below runs in this transaction, so with blnCommit True a failure
                ' undoes the order updates together with the slip rows.
                mtrnOracle = mcnnMate.BeginTransaction()
                mudtKey.intKAISYA = mintKaisya
                ' Lines of a slip already on file hand their order back even when ticked for deletion.
                subWriteHACYU(mudtM, mintM_udt_Max, blnOld)
                subWriteHACYU(mudtMB, mintMB_udt_Max, blnOld)
                If blnOld Then
                    ' Lines are deleted before the header, both by the read key rather than
                    ' mudtKey, so a key changed on screen moves the slip instead of leaving the
                    ' old rows beside the new ones.
                    mstrSQL = "DELETE FROM SITZM WHERE" & String.Format(C_KEY, "")
                    fncExec(mcnnMate, mtrnOracle, mstrSQL, fncKeyPrm(mudtKeyRead))
                    mstrSQL = "DELETE FROM SITZT WHERE" & String.Format(C_KEY, "")
                    fncExec(mcnnMate, mtrnOracle, mstrSQL, fncKeyPrm(mudtKeyRead))
                    ' The rewritten slip keeps the SEQ it had.
                    mudtKey.intSEQ = mudtKeyRead.intSEQ
                Else
                    ' SEQ numbering is per company and processing date and counts every header,
                    ' deleted or not: stored SEQs 1, 2 and 5 give 6, and none gives NVL 0 + 1 = 1.
                    mstrSQL = "SELECT NVL(MAX(SEQ), 0) + 1 AS SEQ FROM SITZT WHERE KAISYA = :KAISYA AND S_DATE = :S_DATE"
                    mudtKey.intSEQ = N(fncTable(mcnnMate, mstrSQL, "KAISYA", mintKaisya, "S_DATE", mudtKey.intS_DATE).Rows(0)("SEQ"))
                End If
                If blnNew Then
                    ' mudtMB lines continue the numbering after mudtM: mudtM with 3 lines, one
                    ' ticked, gives GYO 1 and 2, two mudtMB lines then get 3 and 4, and the header
                    ' records 4.
                    Dim intGYO As Integer = fncWriteM(mudtM, mintM_udt_Max, 0)
                    subWriteT(fncWriteM(mudtMB, mintMB_udt_Max, intGYO))
                End If
                If blnCommit Then mtrnOracle.Commit()
                Return True
            Catch ex As Exception
                subLogErr(ex)
                ' Without blnCommit the caller must also roll back on a False result, since the
                ' transaction is left open.
                If blnCommit Then mtrnOracle.Rollback()
                Return False
            End Try
        End Function

        ''' <summary>Writes lines 1 to intMax not ticked for deletion as GYO intGYO + 1, ...; returns the last GYO.</summary>
        Private Function fncWriteM(ByVal udtM() As Data_M, ByVal intMax As Integer, ByVal intGYO As Integer) As Integer
            ' Math.Min keeps the loop inside the array when intMax is larger than the lines held;
            ' index 0 is never written.
            For i As Integer = 1 To Math.Min(intMax, udtM.Length - 1)
                With udtM(i)
                    ' Ticked lines are skipped without using up a GYO, so the rest stay
                    ' consecutive.
                    If .intchkDelete <> 0 Then Continue For
                    intGYO += 1
                    ' Key pairs come from mudtKey, which by now holds the SEQ fncSyori chose.
                    Dim prm As New List(Of Object)(fncKeyPrm(mudtKey))
                    ' Nothing strings are sent as "", and HENDATE is stamped with fncToday at
                    ' write time.
                    prm.AddRange(New Object() {"GYO", intGYO, "BGYO", .intBGYO, "MGYO", .intMGyo, "MKUBN", .intMKUBN,
                        "TANTO", .lngTANTO, "MAKER", .intMAKER, "BUMON", .intBUMON, "JAN", .lngJAN, "NM", If(.strNAME, ""),
                        "HINBAN", If(.strHINBAN, ""), "COLONO", .intCOLONO, "COLOR", If(.strCOLONAME, ""),
                        "SIZENO", .intSIZENO, "SSIZE", If(.strSIZENAME, ""), "SIZEPAT", .intSIZEPAT, "KISETU", .intKISETU,
                        "TOKUBAI", .intTOKUBAI, "HAHOU", .intHAHOU, "ITAK", .intITAK, "TAXKUBN", .intTAXKUBN,
                        "SIRTAX", .intSIRTAX, "KOSU", .decKOSU, "DKIN", .decDKIN, "DKINS", .decDKINS, "DKINN", .decDKINN,
                        "UKIN", .decUKIN, "UKINS", .decUKINS, "UKINN", .decUKINN, "DKEI", .decDKEI, "DKEIS", .decDKEIS,
                        "DKEIN", .decDKEIN, "UKEI", .decUKEI, "UKEIS", .decUKEIS, "UKEIN", .decUKEIN, "KKEI", .decKKEI,
                        "KKEIS", .decKKEIS, "KKEIN", .decKKEIN, "PKEIN", .decPKEIN, "GENKA", .intGENKA, "PRES", .intPRES,
                        "TEIKA", .decTEIKA, "TAGTEIKA", .decTAGTEIKA, "KIKAKCD1", .intKIKAKCD1, "KIKAKCD2", .intKIKAKCD2,
                        "KIKAKCD3", .intKIKAKCD3, "KIKAKCD4", .intKIKAKCD4, "KIKAKCD5", .intKIKAKCD5, "KIKAKCD6", .intKIKAKCD6,
                        "HINKUBN1", .intHINKUBN1, "HINKUBN2", .intHINKUBN2, "ZKOSIN", .intZKOSIN, "LABELNO", .intLABELNO,
                        "NDATE", .intNDATE, "NDATE1", .intNDATE1, "HSDATE", .intHSDate, "HTENPO", .intHTenpo,
                        "HSIIRE", .intHSiire, "HDENP", .intHDenp, "HGYO", .intHGyo, "PGMID", mstrPGMID, "HENDATE", fncToday()})
                    mstrSQL = fncInsertSQL("SITZM", prm.ToArray())
                    fncExec(mcnnMate, mtrnOracle, mstrSQL, prm.ToArray())
                End With
            Next
            Return intGYO
        End Function

        Private Sub subWriteT(ByVal intGYO As Integer)
            ' GYO on the header is the number of lines written, 0 if every line was ticked or none
            ' were given.
            mudtT.intGYO = intGYO
            Dim prm As New List(Of Object)(fncKeyPrm(mudtKey))
            With mudtT
                ' TANTO comes from mlngTANTO, and DELDATE 0 makes the new header live for the
                ' searches.
                prm.AddRange(New Object() {"TANTO", mlngTANTO, "GYO", .intGYO, "TKOSU", .decTKOSU,
                    "TDKEI", .decTDKEI, "TDKEIS", .decTDKEIS, "TDKEIN", .decTDKEIN,
                    "TUKEI", .decTUKEI, "TUKEIS", .decTUKEIS, "TUKEIN", .decTUKEIN,
                    "TKKEI", .decTKKEI, "TKKEIS", .decTKKEIS, "TKKEIN", .decTKKEIN, "TPKEIN", .decTPKEIN,
                    "SZEI_TAISYO_D", .decSZEI_TAISYO_D, "SZEI_TAISYO_U", .decSZEI_TAISYO_U, "SZEI_TAISYO_K", .decSZEI_TAISYO_K,
                    "UZEI_TAISYO_D", .decUZEI_TAISYO_D, "UZEI_TAISYO_U", .decUZEI_TAISYO_U,
                    "HZEI_TAISYO_D", .decHZEI_TAISYO_D, "HZEI_TAISYO_U", .decHZEI_TAISYO_U,
                    "NEBIKI", .decNEBIKI, "SORYO", .decSORYO, "TAXKIN", .decTAXKIN, "TAXKKIN", .decTAXKKIN,
                    "ITAK", .intITAK, "SKEI", .decSKEI, "TEGATA", .lngTEGATA, "TEDATE", .intTEDATE,
                    "TESURYO", .decTESURYO, "ZAN", .lngZAN, "MEMO", If(.strMEMO, ""), "DENPR", .intDENPR,
                    "TNMTNO", mintTNMTNO, "PGMID", mstrPGMID, "HENDATE", fncToday(), "DELDATE", 0})
            End With
            mstrSQL = fncInsertSQL("SITZT", prm.ToArray())
            fncExec(mcnnMate, mtrnOracle, mstrSQL, prm.ToArray())
        End Sub

        ''' <summary>Writes the receipt SetUpdateHacyuInfo computed (intHSIKosu, intHSIENDDate, and intHSIDate/intHSIDenp
        ''' when not 0) to the order line of each line that has one (intHDenp, intHGyo).</summary>
        Private Sub subWriteHACYU(ByVal udtM() As Data_M, ByVal intMax As Integer, ByVal blnOld As Boolean)
            For i As Integer = 1 To Math.Min(intMax, udtM.Length - 1)
                With udtM(i)
                    ' A line needs both intHDenp and intHGyo to be written; with blnOld False
                    ' ticked lines are left out, with blnOld True they are written too.
                    If .intHDenp = 0 OrElse .intHGyo = 0 OrElse (.intchkDelete <> 0 And Not blnOld) Then Continue For
                    ' SIKOSU and SIENDDATE are always overwritten, even with 0, while SIDATE and
                    ' SIDENP below change only for non-zero values: a line with intHSIKosu 10 and
                    ' intHSIDate 0 sets the quantity to 10 and keeps the order's SIDATE.
                    Dim prm As New List(Of Object) From {"SIKOSU", .intHSIKosu, "SIENDDATE", .intHSIENDDate}
                    mstrSQL = "UPDATE HACYU SET SIKOSU = :SIKOSU, SIENDDATE = :SIENDDATE"
                    If .intHSIDate <> 0 Then mstrSQL &= ", SIDATE = :SIDATE" : prm.AddRange(New Object() {"SIDATE", .intHSIDate})
                    If .intHSIDenp <> 0 Then mstrSQL &= ", SIDENP = :SIDENP" : prm.AddRange(New Object() {"SIDENP", .intHSIDenp})
                    ' The order line is found by the line's own intH key with KUBN fixed at 1, not
                    ' by the slip's key.
                    mstrSQL &= ", TNMTNO = :TNMTNO, PGMID = :PGMID, HENDATE = :HENDATE" &
                        " WHERE KAISYA = :KAISYA AND S_DATE = :S_DATE AND TENPO = :TENPO AND KUBN = 1" &
                        " AND SIIRE = :SIIRE AND DENP = :DENP AND GYO = :GYO"
                    prm.AddRange(New Object() {"TNMTNO", mintTNMTNO, "PGMID", mstrPGMID, "HENDATE", fncToday(), "KAISYA", mintKaisya,
                        "S_DATE", .intHSDate, "TENPO", .intHTenpo, "SIIRE", .intHSiire, "DENP", .intHDenp, "GYO", .intHGyo})
                    fncExec(mcnnMate, mtrnOracle, mstrSQL, prm.ToArray())
                End With
            Next
        End Sub

        ''' <summary>印刷クリア: clears the print flag of the slips entered on terminal intTNMTNO.</summary>
        Public Function FncSITZ_Update_DENPR(ByVal intTNMTNO As Integer) As Boolean
            Try
                ' Touches every header of the company on that terminal whose DENPR is non-zero,
                ' deleted ones included, and runs outside any fncSyori transaction.
                mstrSQL = "UPDATE SITZT SET DENPR = 0, PGMID = :PGMID, HENDATE = :HENDATE" &
                          " WHERE KAISYA = :KAISYA AND TNMTNO = :TNMTNO AND DENPR <> 0"
                fncExec(mcnnMate, Nothing, mstrSQL, "PGMID", mstrPGMID, "HENDATE", fncToday(), "KAISYA", mintKaisya, "TNMTNO", intTNMTNO)
                Return True
            Catch ex As Exception
                subLogErr(ex)
                Return False
            End Try
        End Function

        ''' <summary>Runs strSQL into dtbData (its rows replaced); returns the row count, -1 on error (logged).</summary>
        Public Function FncSQL_DataTable_EXEC(ByVal strSQL As String, ByVal dtbData As DataTable) As Integer
            Try
                mstrSQL = strSQL
                ' Clearing first means the table holds only this query's rows, not rows from a
                ' previous fill.
                dtbData.Clear()
                ' The SQL runs as given, with no parameters and no transaction; Fill returns the
                ' number of rows added, 0 when nothing matched.
                Using adp As New OracleDataAdapter(strSQL, mcnnMate)
                    Return adp.Fill(dtbData)
                End Using
            Catch ex As Exception
                subLogErr(ex)
                Return -1
            End Try
        End Function

    End Class

End Namespace
