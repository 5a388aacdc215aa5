Option Strict Off
Option Explicit On
Imports Oracle.DataAccess.Client

Namespace frmMASTER_GET

    ''' <summary>
    ''' マスタ検索: mintInMaster 3 店舗, 5 部門, 8 仕入先, 14 担当者, 13 その他名称 (MAIN = mintInMasterSub)。
    ''' 条件1/2 はコード範囲 (Flag で欄を出す。To が 0 でなければ絞る)。選択で mblnOutFlag, mlngOutCD, mstrOutNM。
    ''' </summary>
    Public Class mfrmMASTER_GET
        Inherits frmListBase

        Public mcnnMate As OracleConnection
        ''' <summary>
        ''' Used by subSearch, which runs as soon as the dialog is shown, so it must be set before
        ''' showing.
        ''' </summary>
        Public mobjCmn As clsCommDB.mclsCommDB

        Public mintInKaisya As Integer
        Public mintInMaster As Integer
        ''' <summary>
        ''' Becomes the MAIN filter on SNAME when mintInMaster is none of 3, 5, 8 or 14.
        ''' </summary>
        Public mintInMasterSub As Integer
        ''' <summary>
        ''' Flag only shows or hides the range boxes; the range still filters whenever its To value
        ''' is not 0.
        ''' </summary>
        Public mblnInCond1_Flag As Boolean
        Public mstrInCond1_Name As String = ""
        Public mlngInCond1_From As Long
        Public mlngInCond1_To As Long
        Public mblnInCond2_Flag As Boolean
        Public mstrInCond2_Name As String = ""
        Public mlngInCond2_From As Long
        Public mlngInCond2_To As Long

        Public mblnOutFlag As Boolean
        Public mlngOutCD As Long
        Public mstrOutNM As String = ""

        ''' <summary>一覧の並び (その他名称 999 の VALUE1): 0 コード順、それ以外 名称順。</summary>
        Public intDispSort_03 As Integer
        Public intDispSort_04 As Integer
        Public intDispSort_05 As Integer
        Public intDispSort_06 As Integer
        Public intDispSort_07 As Integer
        Public intDispSort_08 As Integer
        Public intDispSort_09 As Integer
        Public intDispSort_10 As Integer
        Public intDispSort_14 As Integer
        Public intDispSort_22 As Integer
        Public intDispSort_23 As Integer
        Public intDispSort_1303 As Integer
        Public intDispSort_1306 As Integer
        Public intDispSort_1308 As Integer

        Private txtFrom1, txtTo1, txtFrom2, txtTo2 As TextBox

        Public Sub New()
            MyBase.New()
            txtFrom1 = fncAddBox("txtFrom1", "", 80)
            txtTo1 = fncAddBox("txtTo1", "～", 80)
            ' The flow break puts the second range on its own row.
            pnlCond.SetFlowBreak(txtTo1, True)
            txtFrom2 = fncAddBox("txtFrom2", "", 80)
            txtTo2 = fncAddBox("txtTo2", "～", 80)
        End Sub

        Protected Overrides Function fncInit() As Control
            mblnOutFlag = False
            mlngOutCD = 0
            mstrOutNM = ""
            Text = fncTitle() & "検索"
            subSetCond(txtFrom1, txtTo1, mblnInCond1_Flag, mstrInCond1_Name, mlngInCond1_From, mlngInCond1_To)
            subSetCond(txtFrom2, txtTo2, mblnInCond2_Flag, mstrInCond2_Name, mlngInCond2_From, mlngInCond2_To)
            ' With neither range shown, the whole condition panel is hidden.
            pnlCond.Visible = mblnInCond1_Flag OrElse mblnInCond2_Flag
            ' Nothing leaves the focus in the list after the search.
            Return Nothing
        End Function

        Private Shared Sub subSetCond(txtF As TextBox, txtT As TextBox, blnFlag As Boolean, strName As String, lngF As Long, lngT As Long)
            CType(txtF.Tag, Label).Text = strName
            ' The values go into the boxes even when they are hidden, so fncRange still reads
            ' them.
            txtF.Text = lngF.ToString
            txtT.Text = lngT.ToString
            For Each ctl As Control In New Control() {txtF, txtT, CType(txtF.Tag, Label), CType(txtT.Tag, Label)}
                ctl.Visible = blnFlag
            Next
        End Sub

        Private Function fncTitle() As String
            ' Any value other than 3, 5, 8 or 14 gives the general name title, matching the SNAME
            ' branch of subSearch.
            Select Case mintInMaster
                Case 3 : Return "店舗"
                Case 5 : Return "部門"
                Case 8 : Return "仕入先"
                Case 14 : Return "担当者"
                Case Else : Return "名称"
            End Select
        End Function

        Protected Overrides Sub subSearch()
            Dim strTable As String
            ' SNAME keeps its code in SUB; the alias CD below lets subPick read "CD" for every
            ' table.
            Dim strCD As String = "CD"
            Dim intSort As Integer = 0
            Dim prm As New List(Of Object) From {"KAISYA", mintInKaisya}
            ' 並びの設定は呼出し側の番号 (その他名称 999/101～ の注記: 03 仕入先, 05 部門, 09 担当者, 13nn 名称の区分 nn)
            Select Case mintInMaster
                ' Stores are always listed in code order, since intSort stays 0.
                Case 3 : strTable = "TENPO"
                Case 5 : strTable = "BUMON" : intSort = intDispSort_05
                Case 8 : strTable = "SIIRE" : intSort = intDispSort_03
                Case 14 : strTable = "TANTO" : intSort = intDispSort_09
                Case Else
                    strTable = "SNAME"
                    strCD = "SUB"
                    ' Any other sub-type keeps intSort 0 and is listed in code order.
                    Select Case mintInMasterSub
                        Case 3 : intSort = intDispSort_1303
                        Case 6 : intSort = intDispSort_1306
                        Case 8 : intSort = intDispSort_1308
                    End Select
            End Select

            ' Table and column names are joined in only from the fixed literals chosen above; all
            ' values are bound as :name parameters.
            Dim strSQL As String = "SELECT " & strCD & " AS CD, NM FROM " & strTable & " WHERE KAISYA = :KAISYA"
            If strTable = "SNAME" Then
                strSQL &= " AND MAIN = :MAIN"
                prm.AddRange({"MAIN", mintInMasterSub})
            End If
            strSQL &= fncRange(strCD, 1, txtFrom1, txtTo1, prm)
            strSQL &= fncRange(strCD, 2, txtFrom2, txtTo2, prm)
            ' Example: intSort 1 gives ORDER BY NM, CD; CD there is the alias, so it holds for
            ' SNAME's SUB too.
            strSQL &= If(intSort = 0, " ORDER BY CD", " ORDER BY NM, CD")

            ' The second heading follows the master type, e.g. 部門名 for mintInMaster 5.
            subFill(mobjCmn, strSQL, prm, "コード", fncTitle() & "名")
        End Sub

        ''' <summary>コード範囲の条件 (欄に入力値が入る。隠れていても To が 0 以外なら絞る)。</summary>
        Private Shared Function fncRange(strCD As String, intNo As Integer, txtF As TextBox, txtT As TextBox, prm As List(Of Object)) As String
            Dim lngT As Long = fncNum(txtT)
            ' A To of 0 adds no condition; a From of 0 with a To of 100 gives BETWEEN 0 AND 100.
            If lngT = 0 Then Return ""
            ' Numbering the names F1/T1 and F2/T2 keeps both ranges' parameters distinct in the
            ' same query.
            prm.AddRange({"F" & intNo, fncNum(txtF), "T" & intNo, lngT})
            Return " AND " & strCD & " BETWEEN :F" & intNo & " AND :T" & intNo
        End Function

        Protected Overrides Sub subPick(rows As List(Of DataRow))
            ' Only the first picked row is read; CD is converted to Long and NM to text.
            mlngOutCD = CLng(rows(0)("CD"))
            mstrOutNM = rows(0)("NM").ToString
            mblnOutFlag = True
        End Sub

    End Class

End Namespace
