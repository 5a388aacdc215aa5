Option Strict Off
Option Explicit On
Imports Oracle.DataAccess.Client
Imports clsSITZ.modSlipDB

Namespace clsHACY

    ''' <summary>発注伝票 (HACYU, order lines of KUBN 1).</summary>
    Public Class ClsHACY

        ''' <summary>伝票キー (0 = any value in FncHACYU_DATA_Get)</summary>
        Public Structure Data_Key
            ''' <summary>
            ''' Reads order lines from HACYU for a slip key held in mudtKey. fncWhere builds the
            ''' WHERE clause both public methods share: company from mintKaisya, live rows only,
            ''' then each key field through subKeyWhere, which extends the same SQL text and
            ''' parameter list. FncHACYU_DATA_Get loads the lines into mudtM behind an empty element
            ''' 0 and rewrites mudtKey from the first row; FncHACYU_Check only counts. A caller sets
            ''' mintKaisya, mcnnMate, mobjcommDB and mudtKey first, and database errors are logged
            ''' through mobjcommDB together with the SQL that failed.
            ''' </summary>
            Public intKAISYA As Integer
            Public intS_DATE As Integer     ' 発注日付
            Public intTENPO As Integer
            Public intKUBN As Integer
            Public intSIIRE As Integer
            Public intDENP As Integer
        End Structure

        ''' <summary>発注明細 1 行; decSIKOSU, intSIDATE, intSIDENP, intSIENDDATE = what purchase slips received so far.</summary>
        Public Structure Data_M
            Public intGYO As Integer
            Public intMGYO As Integer
            Public lngTANTO As Long
            Public intMAKER As Integer
            Public intBUMON As Integer
            Public lngJAN As Long
            Public strHINBAN As String
            Public intCOLONO As Integer
            Public strCOLONAME As String
            Public intSIZENO As Integer
            Public strSIZENAME As String
            Public intSIZEPAT As Integer
            Public intKISETU As Integer
            Public intTOKUBAI As Integer
            Public intHAHOU As Integer
            Public intITAK As Integer
            Public intTAXKUBN As Integer
            Public decKOSU As Decimal
            Public decDKIN As Decimal
            Public decDKINS As Decimal
            Public intGENKA As Integer
            Public intPRES As Integer
            Public intLABELNO As Integer
            Public intNDATE As Integer
            Public intNDATE1 As Integer
            Public strMEMO1 As String
            Public decSIKOSU As Decimal
            Public intSIDATE As Integer
            Public intSIDENP As Integer
            Public intSIENDDATE As Integer
        End Structure

        ''' <summary>
        ''' Every query takes the company from here rather than from mudtKey.intKAISYA.
        ''' </summary>
        Public mintKaisya As Integer
        Public mudtKey As Data_Key
        Public mudtM() As Data_M = New Data_M(0) {}     ' lines 1 to mintM_Raed_Max
        ''' <summary>
        ''' Count of lines loaded, 0 when the query found none; mudtM then holds only its empty
        ''' element 0.
        ''' </summary>
        Public mintM_Raed_Max As Integer
        Public mcnnMate As OracleConnection
        Public mobjcommDB As clsCommDB.mclsCommDB

        ''' <summary>
        ''' Appends to lstPrm while returning the WHERE text; the caller must run the command with
        ''' that same list, since placeholders and pairs are built together.
        ''' </summary>
        Private Function fncWhere(ByVal lstPrm As List(Of Object)) As String
            Dim strWhere As String = " WHERE KAISYA = :KAISYA AND DELDATE = 0"
            lstPrm.AddRange(New Object() {"KAISYA", mintKaisya})
            With mudtKey
                subKeyWhere(strWhere, lstPrm, "S_DATE", .intS_DATE)
                subKeyWhere(strWhere, lstPrm, "TENPO", .intTENPO)
                subKeyWhere(strWhere, lstPrm, "KUBN", .intKUBN)
                subKeyWhere(strWhere, lstPrm, "SIIRE", .intSIIRE)
                subKeyWhere(strWhere, lstPrm, "DENP", .intDENP)
            End With
            Return strWhere
        End Function

        ''' <summary>Reads the lines of the order slip in mudtKey (only line intGYO when > 0) into mudtM(1 to mintM_Raed_Max);
        ''' key fields given as 0 match any value and are filled from the first line found. False on error.</summary>
        Public Function FncHACYU_DATA_Get(ByVal intGYO As Integer) As Boolean
            Dim lstPrm As New List(Of Object)
            Dim strSQL As String = "SELECT * FROM HACYU" & fncWhere(lstPrm)
            ' A positive intGYO narrows the read to that one line; 0 or less reads every line of
            ' the slip.
            If intGYO > 0 Then strSQL &= " AND GYO = :GYO" : lstPrm.AddRange(New Object() {"GYO", intGYO})
            ' Sorting by the full key first makes the first row the lowest key when wildcard
            ' fields match several slips, and that row is the one copied into mudtKey.
            strSQL &= " ORDER BY S_DATE, TENPO, KUBN, SIIRE, DENP, GYO"
            Try
                Dim dtb As DataTable = fncTable(mcnnMate, strSQL, lstPrm.ToArray())
                ' Element 0 is a blank placeholder so real lines sit at indexes 1 to n.
                Dim lstM As New List(Of Data_M) From {New Data_M}
                For Each r As DataRow In dtb.Rows
                    ' Count is 1 only before the first line is added, so the key is taken from the
                    ' first row alone; e.g. a key with only DENP 120 set comes back with the
                    ' S_DATE, TENPO, KUBN and SIIRE of that row.
                    If lstM.Count = 1 Then
                        With mudtKey
                            .intKAISYA = mintKaisya
                            .intS_DATE = N(r("S_DATE")) : .intTENPO = N(r("TENPO")) : .intKUBN = N(r("KUBN"))
                            .intSIIRE = N(r("SIIRE")) : .intDENP = N(r("DENP"))
                        End With
                    End If
                    Dim udt As New Data_M
                    With udt
                        .intGYO = N(r("GYO")) : .intMGYO = N(r("MGYO")) : .lngTANTO = N(r("TANTO")) : .intMAKER = N(r("MAKER"))
                        .intBUMON = N(r("BUMON")) : .lngJAN = N(r("JAN")) : .strHINBAN = S(r("HINBAN"))
                        .intCOLONO = N(r("COLONO")) : .strCOLONAME = S(r("COLOR")) : .intSIZENO = N(r("SIZENO"))
                        .strSIZENAME = S(r("SSIZE")) : .intSIZEPAT = N(r("SIZEPAT")) : .intKISETU = N(r("KISETU"))
                        .intTOKUBAI = N(r("TOKUBAI")) : .intHAHOU = N(r("HAHOU")) : .intITAK = N(r("ITAK"))
                        .intTAXKUBN = N(r("TAXKUBN")) : .decKOSU = N(r("KOSU")) : .decDKIN = N(r("DKIN"))
                        .decDKINS = N(r("DKINS")) : .intGENKA = N(r("GENKA")) : .intPRES = N(r("PRES"))
                        .intLABELNO = N(r("LABELNO")) : .intNDATE = N(r("NDATE")) : .intNDATE1 = N(r("NDATE1"))
                        .strMEMO1 = S(r("MEMO1")) : .decSIKOSU = N(r("SIKOSU")) : .intSIDATE = N(r("SIDATE"))
                        .intSIDENP = N(r("SIDENP")) : .intSIENDDATE = N(r("SIENDDATE"))
                    End With
                    lstM.Add(udt)
                Next
                ' mudtM and the count change only after every row converted, so a failure leaves
                ' the previous lines in place.
                mudtM = lstM.ToArray()
                mintM_Raed_Max = dtb.Rows.Count
                Return True
            Catch ex As Exception
                mobjcommDB.psbログ出力ERR(mobjcommDB.mstrPGMID, strSQL, ex)
                Return False
            End Try
        End Function

        ''' <summary>The number of order lines matching mudtKey, -1 on error (shown in a message box when blnMsg).</summary>
        Public Function FncHACYU_Check(ByVal blnMsg As Boolean) As Integer
            Dim lstPrm As New List(Of Object)
            Dim strSQL As String = "SELECT COUNT(*) AS CNT FROM HACYU" & fncWhere(lstPrm)
            Try
                ' COUNT(*) always returns one row, so Rows(0) exists even when nothing matches and
                ' the result is then 0.
                Return N(fncTable(mcnnMate, strSQL, lstPrm.ToArray()).Rows(0)("CNT"))
            Catch ex As Exception
                mobjcommDB.psbログ出力ERR(mobjcommDB.mstrPGMID, strSQL, ex)
                ' The message comes after the error is logged, and -1 is returned either way.
                If blnMsg Then MessageBox.Show(ex.Message, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return -1
            End Try
        End Function

    End Class

End Namespace
