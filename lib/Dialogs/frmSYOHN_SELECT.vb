Option Strict Off
Option Explicit On

Namespace frmSYOHN_SELECT

    ''' <summary>
    ''' 商品検索: 店舗 (mintSyohnTenpoLock = 1 なら店舗 0 の行) の生きている商品 (DELDATE = 0) を
    ''' 商品名・JAN の条件で一覧。mbln初期表示 が True なら開いたときに一覧。選択で mblnOutFlag, mudtOutSYOHN。
    ''' </summary>
    Public Class mFrmSYOHN_SELECT
        Inherits frmMASTER_GET.frmListBase

        ''' <summary>
        ''' Product search dialog built on frmMASTER_GET.frmListBase, which calls the three
        ''' overrides here. fncInit clears the result to a single empty entry with mblnOutFlag
        ''' False, applies mblnMultiSelect to grdList and passes mbln初期表示 to mblnAutoSearch, so the
        ''' caller must set those fields and CommDB, mintInKaisya, mintInTENPO and
        ''' mintSyohnTenpoLock before the base runs it. subSearch builds a parameterised SYOHN
        ''' query: a non-blank name becomes a substring LIKE ("abc" becomes "%abc%"), and a JAN
        ''' value above 0 keeps only codes at or above it, so 4900 lists 4900 and every larger CD in
        ''' CD order. subPick copies each picked CD into mudtOutSYOHN starting at index 0 and sets
        ''' mblnOutFlag.
        ''' </summary>
        Public Structure udtSYOHN
            Public lngCD As Long
        End Structure

        Public CommDB As clsCommDB.mclsCommDB
        Public mintInKaisya As Integer
        Public mintInTENPO As Integer
        Public mintSyohnTenpoLock As Integer
        Public mblnMultiSelect As Boolean
        Public mbln初期表示 As Boolean

        Public mblnOutFlag As Boolean
        Public mudtOutSYOHN() As udtSYOHN

        Private txtNM, txtJAN As TextBox

        Public Sub New()
            MyBase.New()
            Text = "商品検索"
            Size = New Size(720, 520)
            txtNM = fncAddBox("txtNM", "商品名:", 220)
            txtJAN = fncAddBox("txtJAN", "JAN:", 140)
        End Sub

        Protected Overrides Function fncInit() As Control
            mblnOutFlag = False
            mudtOutSYOHN = New udtSYOHN() {New udtSYOHN}
            grdList.MultiSelect = mblnMultiSelect
            mblnAutoSearch = mbln初期表示
            Return txtNM
        End Function

        Protected Overrides Sub subSearch()
            Dim prm As New List(Of Object) From {"KAISYA", mintInKaisya, "TENPO", If(mintSyohnTenpoLock = 1, 0, mintInTENPO)}
            Dim strSQL As String = "SELECT CD, NM, HINBAN, DKIN, UKIN FROM SYOHN" &
                " WHERE KAISYA = :KAISYA AND TENPO = :TENPO AND DELDATE = 0"
            If txtNM.Text.Trim <> "" Then
                strSQL &= " AND NM LIKE :NM"
                prm.AddRange({"NM", "%" & txtNM.Text.Trim & "%"})
            End If
            If fncNum(txtJAN) > 0 Then
                strSQL &= " AND CD >= :JAN"
                prm.AddRange({"JAN", fncNum(txtJAN)})
            End If
            strSQL &= " ORDER BY CD"
            subFill(CommDB, strSQL, prm, "JAN", "商品名", "品番", "原単価", "売単価")
        End Sub

        Protected Overrides Sub subPick(rows As List(Of DataRow))
            ReDim mudtOutSYOHN(rows.Count - 1)
            For i As Integer = 0 To rows.Count - 1
                mudtOutSYOHN(i).lngCD = CLng(rows(i)("CD"))
            Next
            mblnOutFlag = True
        End Sub

    End Class

End Namespace
