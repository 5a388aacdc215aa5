''' <summary>
''' Allocation sheet fed from glstFuri, with one row per customer, grouped by slip, and five product
''' columns per slip. The header and footer handlers read values that FetchData sets, so they depend
''' on the order of fetching.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class rptFuriwake
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Index into glstFuri of the next row to fetch. FetchData advances it only after every field
    ''' of that row is set.
    ''' </summary>
    Dim mintI As Integer = 0
    ''' <summary>
    ''' Slip number of the row just fetched. It is only compared against mintOldDenp and is never
    ''' printed from here.
    ''' </summary>
    Dim mintDenp As Integer = 0
    ''' <summary>
    ''' Slip number of the previously fetched row. FetchData overwrites it after each comparison, so
    ''' it always trails the current row by one fetch.
    ''' </summary>
    Dim mintOldDenp As Integer = -1
    ''' <summary>
    ''' Set by FetchData for every row and read by GroupFooter1_Format to decide whether a page
    ''' break follows the footer.
    ''' </summary>
    Dim mblnNewPage As Boolean = False
    ''' <summary>
    ''' Holds the looked-up prefix for the current row only. FetchData rewrites it on every fetch
    ''' before it builds KYAKU_NM.
    ''' </summary>
    Dim mstrS_Main91 As String
    ''' <summary>
    ''' Sub-number of the row just fetched. A change here alone is enough to request a page break,
    ''' even when the slip number stays the same.
    ''' </summary>
    Dim mintDenpSub As Integer = 0
    ''' <summary>
    ''' Previous row's sub-number, updated in step with mintOldDenp.
    ''' </summary>
    Dim mintOldDenpSub As Integer = -1

    ''' <summary>
    ''' Builds only the sections and controls. The group key and the field list are set later, in
    ''' the DataInitialize handler.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Nothing of this class is released here; the call only forwards to the base report.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Holds the title and the print-time label that DataInitialize fills.
    ''' </summary>
    Private WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    ''' <summary>
    ''' Prints once per fetched row, giving one customer line with its five allocated quantities.
    ''' </summary>
    Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    ''' <summary>
    ''' Has height 0 and no controls, so it takes no space on the page.
    ''' </summary>
    Private WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter

    'メモ: 以下のプロシージャは ActiveReports デザイナで必要です。
    'ActiveReports デザイナを使用して変更できます。
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(rptFuriwake))
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.lblTitle = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblDATE = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.txtKosu_1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtKosu_2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtKosu_3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtKosu_4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtKyaku_NM = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtKosu_0 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line6 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.txtHKOSU_0 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtHKOSU_1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtHKOSU_2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtHKOSU_3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtHKOSU_4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.GroupHeader1 = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.txtJAN_0 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtJanNM_0 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtSiire_NM = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtHinban_0 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtKosuHatyuu_0 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.txtJAN_1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtJanNM_1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtHinban_1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtJAN_2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtJanNM_2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtHinban_2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtJAN_3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtJanNM_3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtHinban_3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtJAN_4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtJanNM_4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtHinban_4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtDenp = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtKosuHatyuu_1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtKosuHatyuu_2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtKosuHatyuu_3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtKosuHatyuu_4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtS_DATE = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.CrossSectionBox1 = New GrapeCity.ActiveReports.SectionReportModel.CrossSectionBox()
        Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line3 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line4 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line5 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.CrossSectionLine1 = New GrapeCity.ActiveReports.SectionReportModel.CrossSectionLine()
        Me.CrossSectionLine2 = New GrapeCity.ActiveReports.SectionReportModel.CrossSectionLine()
        Me.CrossSectionLine3 = New GrapeCity.ActiveReports.SectionReportModel.CrossSectionLine()
        Me.CrossSectionLine4 = New GrapeCity.ActiveReports.SectionReportModel.CrossSectionLine()
        Me.CrossSectionLine5 = New GrapeCity.ActiveReports.SectionReportModel.CrossSectionLine()
        Me.txtDenpSub = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtHaifun = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line8 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.txtTEIKA_0 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtTEIKA_1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtTEIKA_2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtTEIKA_3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtTEIKA_4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.GroupFooter1 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter()
        Me.txtSumKOSU_0 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtSumKOSU_1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtSumKOSU_2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtSumKOSU_3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtSumKOSU_4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txt見込_0 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txt見込_1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txt見込_2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txt見込_3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txt見込_4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.txtSumHKOSU_0 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtSumHKOSU_1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtSumHKOSU_2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtSumHKOSU_3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtSumHKOSU_4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line7 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        CType(Me.lblTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDATE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKosu_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKosu_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKosu_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKosu_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKyaku_NM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKosu_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHKOSU_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHKOSU_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHKOSU_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHKOSU_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHKOSU_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtJAN_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtJanNM_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSiire_NM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHinban_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKosuHatyuu_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtJAN_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtJanNM_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHinban_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtJAN_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtJanNM_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHinban_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtJAN_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtJanNM_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHinban_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtJAN_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtJanNM_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHinban_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDenp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKosuHatyuu_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKosuHatyuu_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKosuHatyuu_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKosuHatyuu_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtS_DATE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDenpSub, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHaifun, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTEIKA_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTEIKA_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTEIKA_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTEIKA_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTEIKA_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSumKOSU_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSumKOSU_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSumKOSU_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSumKOSU_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSumKOSU_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt見込_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt見込_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt見込_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt見込_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt見込_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSumHKOSU_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSumHKOSU_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSumHKOSU_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSumHKOSU_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSumHKOSU_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.lblTitle, Me.lblDATE})
        Me.PageHeader.Height = 0.4791669!
        Me.PageHeader.Name = "PageHeader"
        '
        'lblTitle
        '
        Me.lblTitle.Height = 0.1968503!
        Me.lblTitle.HyperLink = Nothing
        Me.lblTitle.Left = 3.228347!
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Style = "font-size: 12pt; font-weight: bold"
        Me.lblTitle.Text = "振 分 表"
        Me.lblTitle.Top = 0.1181102!
        Me.lblTitle.Width = 0.7086613!
        '
        'lblDATE
        '
        Me.lblDATE.DataField = "DATE"
        Me.lblDATE.Height = 0.1574803!
        Me.lblDATE.HyperLink = Nothing
        Me.lblDATE.Left = 4.055119!
        Me.lblDATE.Name = "lblDATE"
        Me.lblDATE.Style = "font-family: ＭＳ ゴシック; font-size: 9.75pt; font-weight: normal; text-align: ri" &
    "ght"
        Me.lblDATE.Text = "印字日時 : yyyy年MM月dd日 HH:mm:ss"
        Me.lblDATE.Top = 0.03937008!
        Me.lblDATE.Width = 2.646759!
        '
        'Detail
        '
        Me.Detail.ColumnSpacing = 0!
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtKosu_1, Me.txtKosu_2, Me.txtKosu_3, Me.txtKosu_4, Me.txtKyaku_NM, Me.txtKosu_0, Me.Line6, Me.txtHKOSU_0, Me.txtHKOSU_1, Me.txtHKOSU_2, Me.txtHKOSU_3, Me.txtHKOSU_4})
        Me.Detail.Height = 0.1889764!
        Me.Detail.Name = "Detail"
        '
        'txtKosu_1
        '
        Me.txtKosu_1.DataField = "KOSU_1"
        Me.txtKosu_1.Height = 0.1574803!
        Me.txtKosu_1.Left = 2.677166!
        Me.txtKosu_1.Name = "txtKosu_1"
        Me.txtKosu_1.OutputFormat = resources.GetString("txtKosu_1.OutputFormat")
        Me.txtKosu_1.Style = "font-family: ＭＳ ゴシック; font-size: 11.25pt; text-align: right"
        Me.txtKosu_1.Text = "1,234"
        Me.txtKosu_1.Top = 0!
        Me.txtKosu_1.Width = 0.9448819!
        '
        'txtKosu_2
        '
        Me.txtKosu_2.DataField = "KOSU_2"
        Me.txtKosu_2.Height = 0.1574803!
        Me.txtKosu_2.Left = 3.700788!
        Me.txtKosu_2.Name = "txtKosu_2"
        Me.txtKosu_2.OutputFormat = resources.GetString("txtKosu_2.OutputFormat")
        Me.txtKosu_2.Style = "font-family: ＭＳ ゴシック; font-size: 11.25pt; text-align: right"
        Me.txtKosu_2.Text = "1,234"
        Me.txtKosu_2.Top = 0!
        Me.txtKosu_2.Width = 0.9448819!
        '
        'txtKosu_3
        '
        Me.txtKosu_3.DataField = "KOSU_3"
        Me.txtKosu_3.Height = 0.1574803!
        Me.txtKosu_3.Left = 4.72441!
        Me.txtKosu_3.Name = "txtKosu_3"
        Me.txtKosu_3.OutputFormat = resources.GetString("txtKosu_3.OutputFormat")
        Me.txtKosu_3.Style = "font-family: ＭＳ ゴシック; font-size: 11.25pt; text-align: right"
        Me.txtKosu_3.Text = "1,234"
        Me.txtKosu_3.Top = 0!
        Me.txtKosu_3.Width = 0.9448819!
        '
        'txtKosu_4
        '
        Me.txtKosu_4.DataField = "KOSU_4"
        Me.txtKosu_4.Height = 0.1574803!
        Me.txtKosu_4.Left = 5.748032!
        Me.txtKosu_4.Name = "txtKosu_4"
        Me.txtKosu_4.OutputFormat = resources.GetString("txtKosu_4.OutputFormat")
        Me.txtKosu_4.Style = "font-family: ＭＳ ゴシック; font-size: 11.25pt; text-align: right"
        Me.txtKosu_4.Text = "1,234"
        Me.txtKosu_4.Top = 0!
        Me.txtKosu_4.Width = 0.9448819!
        '
        'txtKyaku_NM
        '
        Me.txtKyaku_NM.CanGrow = False
        Me.txtKyaku_NM.DataField = "KYAKU_NM"
        Me.txtKyaku_NM.Height = 0.1574803!
        Me.txtKyaku_NM.Left = 0.1181102!
        Me.txtKyaku_NM.Name = "txtKyaku_NM"
        Me.txtKyaku_NM.OutputFormat = resources.GetString("txtKyaku_NM.OutputFormat")
        Me.txtKyaku_NM.Style = "font-family: MS UI Gothic; font-size: 9pt; text-align: left; vertical-align: midd" &
    "le; white-space: nowrap"
        Me.txtKyaku_NM.Text = "123456789A123456789B123"
        Me.txtKyaku_NM.Top = 0.03937008!
        Me.txtKyaku_NM.Width = 1.496063!
        '
        'txtKosu_0
        '
        Me.txtKosu_0.DataField = "KOSU_0"
        Me.txtKosu_0.Height = 0.1574803!
        Me.txtKosu_0.Left = 1.653543!
        Me.txtKosu_0.Name = "txtKosu_0"
        Me.txtKosu_0.OutputFormat = resources.GetString("txtKosu_0.OutputFormat")
        Me.txtKosu_0.Style = "font-family: ＭＳ ゴシック; font-size: 11.25pt; text-align: right"
        Me.txtKosu_0.Text = "1,234"
        Me.txtKosu_0.Top = 0!
        Me.txtKosu_0.Width = 0.9448819!
        '
        'Line6
        '
        Me.Line6.Height = 0!
        Me.Line6.Left = 0.07874016!
        Me.Line6.LineWeight = 1.0!
        Me.Line6.Name = "Line6"
        Me.Line6.Top = 0.1771654!
        Me.Line6.Width = 6.653543!
        Me.Line6.X1 = 0.07874016!
        Me.Line6.X2 = 6.732283!
        Me.Line6.Y1 = 0.1771654!
        Me.Line6.Y2 = 0.1771654!
        '
        'txtHKOSU_0
        '
        Me.txtHKOSU_0.DataField = "HKOSU_0"
        Me.txtHKOSU_0.Height = 0.1574803!
        Me.txtHKOSU_0.Left = 1.614174!
        Me.txtHKOSU_0.Name = "txtHKOSU_0"
        Me.txtHKOSU_0.OutputFormat = resources.GetString("txtHKOSU_0.OutputFormat")
        Me.txtHKOSU_0.Style = "font-family: ＭＳ ゴシック; font-size: 8.25pt; text-align: right"
        Me.txtHKOSU_0.Text = "123"
        Me.txtHKOSU_0.Top = 0!
        Me.txtHKOSU_0.Visible = False
        Me.txtHKOSU_0.Width = 0.2362218!
        '
        'txtHKOSU_1
        '
        Me.txtHKOSU_1.DataField = "HKOSU_1"
        Me.txtHKOSU_1.Height = 0.1574803!
        Me.txtHKOSU_1.Left = 2.677166!
        Me.txtHKOSU_1.Name = "txtHKOSU_1"
        Me.txtHKOSU_1.OutputFormat = resources.GetString("txtHKOSU_1.OutputFormat")
        Me.txtHKOSU_1.Style = "font-family: ＭＳ ゴシック; font-size: 8.25pt; text-align: right"
        Me.txtHKOSU_1.Text = "123"
        Me.txtHKOSU_1.Top = 0!
        Me.txtHKOSU_1.Visible = False
        Me.txtHKOSU_1.Width = 0.2362218!
        '
        'txtHKOSU_2
        '
        Me.txtHKOSU_2.DataField = "HKOSU_2"
        Me.txtHKOSU_2.Height = 0.1574803!
        Me.txtHKOSU_2.Left = 3.700788!
        Me.txtHKOSU_2.Name = "txtHKOSU_2"
        Me.txtHKOSU_2.OutputFormat = resources.GetString("txtHKOSU_2.OutputFormat")
        Me.txtHKOSU_2.Style = "font-family: ＭＳ ゴシック; font-size: 8.25pt; text-align: right"
        Me.txtHKOSU_2.Text = "123"
        Me.txtHKOSU_2.Top = 0!
        Me.txtHKOSU_2.Visible = False
        Me.txtHKOSU_2.Width = 0.2362218!
        '
        'txtHKOSU_3
        '
        Me.txtHKOSU_3.DataField = "HKOSU_3"
        Me.txtHKOSU_3.Height = 0.1574803!
        Me.txtHKOSU_3.Left = 4.72441!
        Me.txtHKOSU_3.Name = "txtHKOSU_3"
        Me.txtHKOSU_3.OutputFormat = resources.GetString("txtHKOSU_3.OutputFormat")
        Me.txtHKOSU_3.Style = "font-family: ＭＳ ゴシック; font-size: 8.25pt; text-align: right"
        Me.txtHKOSU_3.Text = "123"
        Me.txtHKOSU_3.Top = 0!
        Me.txtHKOSU_3.Visible = False
        Me.txtHKOSU_3.Width = 0.2362218!
        '
        'txtHKOSU_4
        '
        Me.txtHKOSU_4.DataField = "HKOSU_4"
        Me.txtHKOSU_4.Height = 0.1574803!
        Me.txtHKOSU_4.Left = 5.748032!
        Me.txtHKOSU_4.Name = "txtHKOSU_4"
        Me.txtHKOSU_4.OutputFormat = resources.GetString("txtHKOSU_4.OutputFormat")
        Me.txtHKOSU_4.Style = "font-family: ＭＳ ゴシック; font-size: 8.25pt; text-align: right"
        Me.txtHKOSU_4.Text = "123"
        Me.txtHKOSU_4.Top = 0!
        Me.txtHKOSU_4.Visible = False
        Me.txtHKOSU_4.Width = 0.2362218!
        '
        'PageFooter
        '
        Me.PageFooter.Height = 0!
        Me.PageFooter.Name = "PageFooter"
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label1, Me.Label2, Me.Label3, Me.Label4, Me.Label5, Me.txtJAN_0, Me.txtJanNM_0, Me.txtSiire_NM, Me.txtHinban_0, Me.txtKosuHatyuu_0, Me.Label6, Me.txtJAN_1, Me.txtJanNM_1, Me.txtHinban_1, Me.txtJAN_2, Me.txtJanNM_2, Me.txtHinban_2, Me.txtJAN_3, Me.txtJanNM_3, Me.txtHinban_3, Me.txtJAN_4, Me.txtJanNM_4, Me.txtHinban_4, Me.txtDenp, Me.txtKosuHatyuu_1, Me.txtKosuHatyuu_2, Me.txtKosuHatyuu_3, Me.txtKosuHatyuu_4, Me.txtS_DATE, Me.Label7, Me.CrossSectionBox1, Me.Line2, Me.Line3, Me.Line4, Me.Line5, Me.CrossSectionLine1, Me.CrossSectionLine2, Me.CrossSectionLine3, Me.CrossSectionLine4, Me.CrossSectionLine5, Me.txtDenpSub, Me.txtHaifun, Me.Line8, Me.txtTEIKA_0, Me.txtTEIKA_1, Me.txtTEIKA_2, Me.txtTEIKA_3, Me.txtTEIKA_4, Me.Label10})
        Me.GroupHeader1.Height = 1.781251!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'Label1
        '
        Me.Label1.Height = 0.1574803!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 1.692914!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-size: 9pt; text-align: right; vertical-align: middle"
        Me.Label1.Text = "仕入先名："
        Me.Label1.Top = 0.05905512!
        Me.Label1.Width = 0.6692913!
        '
        'Label2
        '
        Me.Label2.Height = 0.1574803!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 1.062992!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-size: 9pt; vertical-align: middle"
        Me.Label2.Text = "商品名"
        Me.Label2.Top = 0.2755906!
        Me.Label2.Width = 0.511811!
        '
        'Label3
        '
        Me.Label3.Height = 0.1574803!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 1.062992!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-size: 9pt; vertical-align: middle"
        Me.Label3.Text = "JAN"
        Me.Label3.Top = 0.8661426!
        Me.Label3.Width = 0.511811!
        '
        'Label4
        '
        Me.Label4.Height = 0.1574803!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 1.062992!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-size: 9pt; vertical-align: middle"
        Me.Label4.Text = "品 番"
        Me.Label4.Top = 1.102363!
        Me.Label4.Width = 0.511811!
        '
        'Label5
        '
        Me.Label5.Height = 0.1574803!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 1.062992!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-size: 9pt; vertical-align: middle"
        Me.Label5.Text = "発注数"
        Me.Label5.Top = 1.574803!
        Me.Label5.Width = 0.511811!
        '
        'txtJAN_0
        '
        Me.txtJAN_0.DataField = "JAN_0"
        Me.txtJAN_0.Height = 0.1574803!
        Me.txtJAN_0.Left = 1.653543!
        Me.txtJAN_0.Name = "txtJAN_0"
        Me.txtJAN_0.Style = "font-family: ＭＳ ゴシック; font-size: 9.75pt"
        Me.txtJAN_0.Text = "1234567890123"
        Me.txtJAN_0.Top = 0.8661418!
        Me.txtJAN_0.Width = 0.944882!
        '
        'txtJanNM_0
        '
        Me.txtJanNM_0.CanGrow = False
        Me.txtJanNM_0.DataField = "JAN_NM_0"
        Me.txtJanNM_0.Height = 0.511811!
        Me.txtJanNM_0.Left = 1.653543!
        Me.txtJanNM_0.Name = "txtJanNM_0"
        Me.txtJanNM_0.Style = "font-family: MS UI Gothic; font-size: 9pt"
        Me.txtJanNM_0.Text = "123456789A123456789B123456789C123456789D123456789E123456789F"
        Me.txtJanNM_0.Top = 0.2755906!
        Me.txtJanNM_0.Width = 0.944882!
        '
        'txtSiire_NM
        '
        Me.txtSiire_NM.CanGrow = False
        Me.txtSiire_NM.DataField = "SIIRE_NM"
        Me.txtSiire_NM.Height = 0.1574803!
        Me.txtSiire_NM.Left = 2.362205!
        Me.txtSiire_NM.Name = "txtSiire_NM"
        Me.txtSiire_NM.Style = "font-family: MS UI Gothic; font-size: 9pt"
        Me.txtSiire_NM.Text = "123456789A123456789B123456789C"
        Me.txtSiire_NM.Top = 0.05905512!
        Me.txtSiire_NM.Width = 2.007874!
        '
        'txtHinban_0
        '
        Me.txtHinban_0.DataField = "HINBAN_0"
        Me.txtHinban_0.Height = 0.1574803!
        Me.txtHinban_0.Left = 1.653543!
        Me.txtHinban_0.Name = "txtHinban_0"
        Me.txtHinban_0.Style = "font-family: ＭＳ ゴシック; font-size: 9.75pt"
        Me.txtHinban_0.Text = "1234567890123"
        Me.txtHinban_0.Top = 1.102362!
        Me.txtHinban_0.Width = 0.944882!
        '
        'txtKosuHatyuu_0
        '
        Me.txtKosuHatyuu_0.DataField = "SumHKOSU_0"
        Me.txtKosuHatyuu_0.Height = 0.1574803!
        Me.txtKosuHatyuu_0.Left = 1.653543!
        Me.txtKosuHatyuu_0.Name = "txtKosuHatyuu_0"
        Me.txtKosuHatyuu_0.OutputFormat = resources.GetString("txtKosuHatyuu_0.OutputFormat")
        Me.txtKosuHatyuu_0.Style = "font-family: ＭＳ ゴシック; font-size: 11.25pt; text-align: right"
        Me.txtKosuHatyuu_0.Text = "1,234"
        Me.txtKosuHatyuu_0.Top = 1.574804!
        Me.txtKosuHatyuu_0.Width = 0.944882!
        '
        'Label6
        '
        Me.Label6.Height = 0.1574803!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 0.07874016!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-size: 9pt; vertical-align: middle"
        Me.Label6.Text = "仕入日："
        Me.Label6.Top = 0.05905512!
        Me.Label6.Width = 0.511811!
        '
        'txtJAN_1
        '
        Me.txtJAN_1.DataField = "JAN_1"
        Me.txtJAN_1.Height = 0.1574803!
        Me.txtJAN_1.Left = 2.677166!
        Me.txtJAN_1.Name = "txtJAN_1"
        Me.txtJAN_1.Style = "font-family: ＭＳ ゴシック; font-size: 9.75pt"
        Me.txtJAN_1.Text = "1234567890123"
        Me.txtJAN_1.Top = 0.8661418!
        Me.txtJAN_1.Width = 0.944882!
        '
        'txtJanNM_1
        '
        Me.txtJanNM_1.CanGrow = False
        Me.txtJanNM_1.DataField = "JAN_NM_1"
        Me.txtJanNM_1.Height = 0.511811!
        Me.txtJanNM_1.Left = 2.677166!
        Me.txtJanNM_1.Name = "txtJanNM_1"
        Me.txtJanNM_1.Style = "font-family: MS UI Gothic; font-size: 9pt"
        Me.txtJanNM_1.Text = "123456789A123456789B123456789C123456789D123456789E123456789F"
        Me.txtJanNM_1.Top = 0.2755906!
        Me.txtJanNM_1.Width = 0.944882!
        '
        'txtHinban_1
        '
        Me.txtHinban_1.DataField = "HINBAN_1"
        Me.txtHinban_1.Height = 0.1574803!
        Me.txtHinban_1.Left = 2.677166!
        Me.txtHinban_1.Name = "txtHinban_1"
        Me.txtHinban_1.Style = "font-family: ＭＳ ゴシック; font-size: 9.75pt"
        Me.txtHinban_1.Text = "1234567890123"
        Me.txtHinban_1.Top = 1.102362!
        Me.txtHinban_1.Width = 0.944882!
        '
        'txtJAN_2
        '
        Me.txtJAN_2.DataField = "JAN_2"
        Me.txtJAN_2.Height = 0.1574803!
        Me.txtJAN_2.Left = 3.700788!
        Me.txtJAN_2.Name = "txtJAN_2"
        Me.txtJAN_2.Style = "font-family: ＭＳ ゴシック; font-size: 9.75pt"
        Me.txtJAN_2.Text = "1234567890123"
        Me.txtJAN_2.Top = 0.8661418!
        Me.txtJAN_2.Width = 0.944882!
        '
        'txtJanNM_2
        '
        Me.txtJanNM_2.CanGrow = False
        Me.txtJanNM_2.DataField = "JAN_NM_2"
        Me.txtJanNM_2.Height = 0.511811!
        Me.txtJanNM_2.Left = 3.700787!
        Me.txtJanNM_2.Name = "txtJanNM_2"
        Me.txtJanNM_2.Style = "font-family: MS UI Gothic; font-size: 9pt"
        Me.txtJanNM_2.Text = "123456789A123456789B123456789C123456789D123456789E123456789F"
        Me.txtJanNM_2.Top = 0.2755906!
        Me.txtJanNM_2.Width = 0.944882!
        '
        'txtHinban_2
        '
        Me.txtHinban_2.DataField = "HINBAN_2"
        Me.txtHinban_2.Height = 0.1574803!
        Me.txtHinban_2.Left = 3.700788!
        Me.txtHinban_2.Name = "txtHinban_2"
        Me.txtHinban_2.Style = "font-family: ＭＳ ゴシック; font-size: 9.75pt"
        Me.txtHinban_2.Text = "1234567890123"
        Me.txtHinban_2.Top = 1.102362!
        Me.txtHinban_2.Width = 0.944882!
        '
        'txtJAN_3
        '
        Me.txtJAN_3.DataField = "JAN_3"
        Me.txtJAN_3.Height = 0.1574803!
        Me.txtJAN_3.Left = 4.724411!
        Me.txtJAN_3.Name = "txtJAN_3"
        Me.txtJAN_3.Style = "font-family: ＭＳ ゴシック; font-size: 9.75pt"
        Me.txtJAN_3.Text = "1234567890123"
        Me.txtJAN_3.Top = 0.8661418!
        Me.txtJAN_3.Width = 0.944882!
        '
        'txtJanNM_3
        '
        Me.txtJanNM_3.CanGrow = False
        Me.txtJanNM_3.DataField = "JAN_NM_3"
        Me.txtJanNM_3.Height = 0.511811!
        Me.txtJanNM_3.Left = 4.72441!
        Me.txtJanNM_3.Name = "txtJanNM_3"
        Me.txtJanNM_3.Style = "font-family: MS UI Gothic; font-size: 9pt"
        Me.txtJanNM_3.Text = "123456789A123456789B123456789C123456789D123456789E123456789F"
        Me.txtJanNM_3.Top = 0.2755906!
        Me.txtJanNM_3.Width = 0.944882!
        '
        'txtHinban_3
        '
        Me.txtHinban_3.DataField = "HINBAN_3"
        Me.txtHinban_3.Height = 0.1574803!
        Me.txtHinban_3.Left = 4.724411!
        Me.txtHinban_3.Name = "txtHinban_3"
        Me.txtHinban_3.Style = "font-family: ＭＳ ゴシック; font-size: 9.75pt"
        Me.txtHinban_3.Text = "1234567890123"
        Me.txtHinban_3.Top = 1.102362!
        Me.txtHinban_3.Width = 0.944882!
        '
        'txtJAN_4
        '
        Me.txtJAN_4.DataField = "JAN_4"
        Me.txtJAN_4.Height = 0.1574803!
        Me.txtJAN_4.Left = 5.748032!
        Me.txtJAN_4.Name = "txtJAN_4"
        Me.txtJAN_4.Style = "font-family: ＭＳ ゴシック; font-size: 9.75pt"
        Me.txtJAN_4.Text = "1234567890123"
        Me.txtJAN_4.Top = 0.8661418!
        Me.txtJAN_4.Width = 0.944882!
        '
        'txtJanNM_4
        '
        Me.txtJanNM_4.CanGrow = False
        Me.txtJanNM_4.DataField = "JAN_NM_4"
        Me.txtJanNM_4.Height = 0.511811!
        Me.txtJanNM_4.Left = 5.748032!
        Me.txtJanNM_4.Name = "txtJanNM_4"
        Me.txtJanNM_4.Style = "font-family: MS UI Gothic; font-size: 9pt"
        Me.txtJanNM_4.Text = "123456789A123456789B123456789C123456789D123456789E123456789F"
        Me.txtJanNM_4.Top = 0.2755906!
        Me.txtJanNM_4.Width = 0.944882!
        '
        'txtHinban_4
        '
        Me.txtHinban_4.DataField = "HINBAN_4"
        Me.txtHinban_4.Height = 0.1574803!
        Me.txtHinban_4.Left = 5.748032!
        Me.txtHinban_4.Name = "txtHinban_4"
        Me.txtHinban_4.Style = "font-family: ＭＳ ゴシック; font-size: 9.75pt"
        Me.txtHinban_4.Text = "1234567890123"
        Me.txtHinban_4.Top = 1.102362!
        Me.txtHinban_4.Width = 0.944882!
        '
        'txtDenp
        '
        Me.txtDenp.CanGrow = False
        Me.txtDenp.DataField = "DENP"
        Me.txtDenp.Height = 0.1968504!
        Me.txtDenp.Left = 5.11811!
        Me.txtDenp.Name = "txtDenp"
        Me.txtDenp.Style = "font-family: ＭＳ ゴシック; font-size: 9.75pt; text-align: right"
        Me.txtDenp.Text = "12345678"
        Me.txtDenp.Top = 0.05905512!
        Me.txtDenp.Width = 0.7874021!
        '
        'txtKosuHatyuu_1
        '
        Me.txtKosuHatyuu_1.DataField = "SumHKOSU_1"
        Me.txtKosuHatyuu_1.Height = 0.1574803!
        Me.txtKosuHatyuu_1.Left = 2.677166!
        Me.txtKosuHatyuu_1.Name = "txtKosuHatyuu_1"
        Me.txtKosuHatyuu_1.OutputFormat = resources.GetString("txtKosuHatyuu_1.OutputFormat")
        Me.txtKosuHatyuu_1.Style = "font-family: ＭＳ ゴシック; font-size: 11.25pt; text-align: right"
        Me.txtKosuHatyuu_1.Text = "1,234"
        Me.txtKosuHatyuu_1.Top = 1.574803!
        Me.txtKosuHatyuu_1.Width = 0.944882!
        '
        'txtKosuHatyuu_2
        '
        Me.txtKosuHatyuu_2.DataField = "SumHKOSU_2"
        Me.txtKosuHatyuu_2.Height = 0.1574803!
        Me.txtKosuHatyuu_2.Left = 3.700788!
        Me.txtKosuHatyuu_2.Name = "txtKosuHatyuu_2"
        Me.txtKosuHatyuu_2.OutputFormat = resources.GetString("txtKosuHatyuu_2.OutputFormat")
        Me.txtKosuHatyuu_2.Style = "font-family: ＭＳ ゴシック; font-size: 11.25pt; text-align: right"
        Me.txtKosuHatyuu_2.Text = "1,234"
        Me.txtKosuHatyuu_2.Top = 1.574803!
        Me.txtKosuHatyuu_2.Width = 0.944882!
        '
        'txtKosuHatyuu_3
        '
        Me.txtKosuHatyuu_3.DataField = "SumHKOSU_3"
        Me.txtKosuHatyuu_3.Height = 0.1574803!
        Me.txtKosuHatyuu_3.Left = 4.724411!
        Me.txtKosuHatyuu_3.Name = "txtKosuHatyuu_3"
        Me.txtKosuHatyuu_3.OutputFormat = resources.GetString("txtKosuHatyuu_3.OutputFormat")
        Me.txtKosuHatyuu_3.Style = "font-family: ＭＳ ゴシック; font-size: 11.25pt; text-align: right"
        Me.txtKosuHatyuu_3.Text = "1,234"
        Me.txtKosuHatyuu_3.Top = 1.574803!
        Me.txtKosuHatyuu_3.Width = 0.944882!
        '
        'txtKosuHatyuu_4
        '
        Me.txtKosuHatyuu_4.DataField = "SumHKOSU_4"
        Me.txtKosuHatyuu_4.Height = 0.1574803!
        Me.txtKosuHatyuu_4.Left = 5.748032!
        Me.txtKosuHatyuu_4.Name = "txtKosuHatyuu_4"
        Me.txtKosuHatyuu_4.OutputFormat = resources.GetString("txtKosuHatyuu_4.OutputFormat")
        Me.txtKosuHatyuu_4.Style = "font-family: ＭＳ ゴシック; font-size: 11.25pt; text-align: right"
        Me.txtKosuHatyuu_4.Text = "1,234"
        Me.txtKosuHatyuu_4.Top = 1.574803!
        Me.txtKosuHatyuu_4.Width = 0.944882!
        '
        'txtS_DATE
        '
        Me.txtS_DATE.DataField = "S_DATE"
        Me.txtS_DATE.Height = 0.1574803!
        Me.txtS_DATE.Left = 0.5905512!
        Me.txtS_DATE.Name = "txtS_DATE"
        Me.txtS_DATE.OutputFormat = resources.GetString("txtS_DATE.OutputFormat")
        Me.txtS_DATE.Style = "font-family: ＭＳ ゴシック; font-size: 9.75pt; text-align: left"
        Me.txtS_DATE.Text = "2012/12/30"
        Me.txtS_DATE.Top = 0.05905512!
        Me.txtS_DATE.Width = 0.944882!
        '
        'Label7
        '
        Me.Label7.Height = 0.1574803!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 4.448819!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-size: 9pt; text-align: right; vertical-align: middle"
        Me.Label7.Text = "伝票番号："
        Me.Label7.Top = 0.05905512!
        Me.Label7.Width = 0.6692905!
        '
        'CrossSectionBox1
        '
        Me.CrossSectionBox1.Bottom = 0.472441!
        Me.CrossSectionBox1.Left = 0.07874052!
        Me.CrossSectionBox1.LineWeight = 3.0!
        Me.CrossSectionBox1.Name = "CrossSectionBox1"
        Me.CrossSectionBox1.Right = 6.732284!
        Me.CrossSectionBox1.Top = 0.2362205!
        '
        'Line2
        '
        Me.Line2.Height = 0!
        Me.Line2.Left = 0.07874016!
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 0.8267717!
        Me.Line2.Width = 6.653543!
        Me.Line2.X1 = 0.07874016!
        Me.Line2.X2 = 6.732284!
        Me.Line2.Y1 = 0.8267717!
        Me.Line2.Y2 = 0.8267717!
        '
        'Line3
        '
        Me.Line3.Height = 0!
        Me.Line3.Left = 0.07874016!
        Me.Line3.LineWeight = 1.0!
        Me.Line3.Name = "Line3"
        Me.Line3.Top = 1.062992!
        Me.Line3.Width = 6.653543!
        Me.Line3.X1 = 0.07874016!
        Me.Line3.X2 = 6.732284!
        Me.Line3.Y1 = 1.062992!
        Me.Line3.Y2 = 1.062992!
        '
        'Line4
        '
        Me.Line4.Height = 0!
        Me.Line4.Left = 0.07874016!
        Me.Line4.LineWeight = 1.0!
        Me.Line4.Name = "Line4"
        Me.Line4.Top = 1.299213!
        Me.Line4.Width = 6.653543!
        Me.Line4.X1 = 0.07874016!
        Me.Line4.X2 = 6.732284!
        Me.Line4.Y1 = 1.299213!
        Me.Line4.Y2 = 1.299213!
        '
        'Line5
        '
        Me.Line5.Height = 0!
        Me.Line5.Left = 0.07874016!
        Me.Line5.LineWeight = 3.0!
        Me.Line5.Name = "Line5"
        Me.Line5.Top = 1.771654!
        Me.Line5.Width = 6.653543!
        Me.Line5.X1 = 0.07874016!
        Me.Line5.X2 = 6.732284!
        Me.Line5.Y1 = 1.771654!
        Me.Line5.Y2 = 1.771654!
        '
        'CrossSectionLine1
        '
        Me.CrossSectionLine1.Bottom = 0.464485!
        Me.CrossSectionLine1.Left = 1.614174!
        Me.CrossSectionLine1.LineWeight = 3.0!
        Me.CrossSectionLine1.Name = "CrossSectionLine1"
        Me.CrossSectionLine1.Top = 0.2362205!
        '
        'CrossSectionLine2
        '
        Me.CrossSectionLine2.Bottom = 0.472441!
        Me.CrossSectionLine2.Left = 5.708662!
        Me.CrossSectionLine2.LineWeight = 1.0!
        Me.CrossSectionLine2.Name = "CrossSectionLine2"
        Me.CrossSectionLine2.Top = 0.2362205!
        '
        'CrossSectionLine3
        '
        Me.CrossSectionLine3.Bottom = 0.472441!
        Me.CrossSectionLine3.Left = 4.68504!
        Me.CrossSectionLine3.LineWeight = 1.0!
        Me.CrossSectionLine3.Name = "CrossSectionLine3"
        Me.CrossSectionLine3.Top = 0.2362205!
        '
        'CrossSectionLine4
        '
        Me.CrossSectionLine4.Bottom = 0.464485!
        Me.CrossSectionLine4.Left = 3.661417!
        Me.CrossSectionLine4.LineWeight = 1.0!
        Me.CrossSectionLine4.Name = "CrossSectionLine4"
        Me.CrossSectionLine4.Top = 0.2362205!
        '
        'CrossSectionLine5
        '
        Me.CrossSectionLine5.Bottom = 0.472441!
        Me.CrossSectionLine5.Left = 2.637795!
        Me.CrossSectionLine5.LineWeight = 1.0!
        Me.CrossSectionLine5.Name = "CrossSectionLine5"
        Me.CrossSectionLine5.Top = 0.2362205!
        '
        'txtDenpSub
        '
        Me.txtDenpSub.CanGrow = False
        Me.txtDenpSub.DataField = "DENP_SUB"
        Me.txtDenpSub.Height = 0.1968504!
        Me.txtDenpSub.Left = 6.102362!
        Me.txtDenpSub.Name = "txtDenpSub"
        Me.txtDenpSub.Style = "font-family: ＭＳ ゴシック; font-size: 9.75pt; text-align: left"
        Me.txtDenpSub.Text = "12"
        Me.txtDenpSub.Top = 0.05905512!
        Me.txtDenpSub.Width = 0.2362203!
        '
        'txtHaifun
        '
        Me.txtHaifun.CanGrow = False
        Me.txtHaifun.Height = 0.1968504!
        Me.txtHaifun.Left = 5.905512!
        Me.txtHaifun.Name = "txtHaifun"
        Me.txtHaifun.Style = "font-family: ＭＳ ゴシック; font-size: 9.75pt; text-align: center"
        Me.txtHaifun.Text = "-"
        Me.txtHaifun.Top = 0.05905512!
        Me.txtHaifun.Width = 0.1968502!
        '
        'Line8
        '
        Me.Line8.Height = 0!
        Me.Line8.Left = 0.07874016!
        Me.Line8.LineWeight = 1.0!
        Me.Line8.Name = "Line8"
        Me.Line8.Top = 1.535433!
        Me.Line8.Width = 6.653543!
        Me.Line8.X1 = 0.07874016!
        Me.Line8.X2 = 6.732284!
        Me.Line8.Y1 = 1.535433!
        Me.Line8.Y2 = 1.535433!
        '
        'txtTEIKA_0
        '
        Me.txtTEIKA_0.DataField = "TEIKA_0"
        Me.txtTEIKA_0.Height = 0.1574803!
        Me.txtTEIKA_0.Left = 1.653544!
        Me.txtTEIKA_0.Name = "txtTEIKA_0"
        Me.txtTEIKA_0.OutputFormat = resources.GetString("txtTEIKA_0.OutputFormat")
        Me.txtTEIKA_0.Style = "font-family: ＭＳ ゴシック; font-size: 11.25pt; text-align: right"
        Me.txtTEIKA_0.Text = "1,234"
        Me.txtTEIKA_0.Top = 1.338583!
        Me.txtTEIKA_0.Width = 0.944882!
        '
        'txtTEIKA_1
        '
        Me.txtTEIKA_1.DataField = "TEIKA_1"
        Me.txtTEIKA_1.Height = 0.1574803!
        Me.txtTEIKA_1.Left = 2.677168!
        Me.txtTEIKA_1.Name = "txtTEIKA_1"
        Me.txtTEIKA_1.OutputFormat = resources.GetString("txtTEIKA_1.OutputFormat")
        Me.txtTEIKA_1.Style = "font-family: ＭＳ ゴシック; font-size: 11.25pt; text-align: right"
        Me.txtTEIKA_1.Text = "1,234"
        Me.txtTEIKA_1.Top = 1.338583!
        Me.txtTEIKA_1.Width = 0.944882!
        '
        'txtTEIKA_2
        '
        Me.txtTEIKA_2.DataField = "TEIKA_2"
        Me.txtTEIKA_2.Height = 0.1574803!
        Me.txtTEIKA_2.Left = 3.700789!
        Me.txtTEIKA_2.Name = "txtTEIKA_2"
        Me.txtTEIKA_2.OutputFormat = resources.GetString("txtTEIKA_2.OutputFormat")
        Me.txtTEIKA_2.Style = "font-family: ＭＳ ゴシック; font-size: 11.25pt; text-align: right"
        Me.txtTEIKA_2.Text = "1,234"
        Me.txtTEIKA_2.Top = 1.338583!
        Me.txtTEIKA_2.Width = 0.944882!
        '
        'txtTEIKA_3
        '
        Me.txtTEIKA_3.DataField = "TEIKA_3"
        Me.txtTEIKA_3.Height = 0.1574803!
        Me.txtTEIKA_3.Left = 4.724411!
        Me.txtTEIKA_3.Name = "txtTEIKA_3"
        Me.txtTEIKA_3.OutputFormat = resources.GetString("txtTEIKA_3.OutputFormat")
        Me.txtTEIKA_3.Style = "font-family: ＭＳ ゴシック; font-size: 11.25pt; text-align: right"
        Me.txtTEIKA_3.Text = "1,234"
        Me.txtTEIKA_3.Top = 1.338583!
        Me.txtTEIKA_3.Width = 0.944882!
        '
        'txtTEIKA_4
        '
        Me.txtTEIKA_4.DataField = "TEIKA_4"
        Me.txtTEIKA_4.Height = 0.1574803!
        Me.txtTEIKA_4.Left = 5.748034!
        Me.txtTEIKA_4.Name = "txtTEIKA_4"
        Me.txtTEIKA_4.OutputFormat = resources.GetString("txtTEIKA_4.OutputFormat")
        Me.txtTEIKA_4.Style = "font-family: ＭＳ ゴシック; font-size: 11.25pt; text-align: right"
        Me.txtTEIKA_4.Text = "1,234"
        Me.txtTEIKA_4.Top = 1.338583!
        Me.txtTEIKA_4.Width = 0.944882!
        '
        'Label10
        '
        Me.Label10.Height = 0.1574803!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 1.062992!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "font-size: 9pt; vertical-align: middle"
        Me.Label10.Text = "上 代"
        Me.Label10.Top = 1.338583!
        Me.Label10.Width = 0.511811!
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtSumKOSU_0, Me.txtSumKOSU_1, Me.txtSumKOSU_2, Me.txtSumKOSU_3, Me.txtSumKOSU_4, Me.txt見込_0, Me.txt見込_1, Me.txt見込_2, Me.txt見込_3, Me.txt見込_4, Me.Label8, Me.Label9, Me.Line1, Me.txtSumHKOSU_0, Me.txtSumHKOSU_1, Me.txtSumHKOSU_2, Me.txtSumHKOSU_3, Me.txtSumHKOSU_4, Me.Line7})
        Me.GroupFooter1.Height = 0.7604167!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'txtSumKOSU_0
        '
        Me.txtSumKOSU_0.DataField = "KOSU_0"
        Me.txtSumKOSU_0.Height = 0.1574803!
        Me.txtSumKOSU_0.Left = 1.653543!
        Me.txtSumKOSU_0.Name = "txtSumKOSU_0"
        Me.txtSumKOSU_0.OutputFormat = resources.GetString("txtSumKOSU_0.OutputFormat")
        Me.txtSumKOSU_0.Style = "font-family: ＭＳ ゴシック; font-size: 11.25pt; text-align: right"
        Me.txtSumKOSU_0.SummaryGroup = "GroupHeader1"
        Me.txtSumKOSU_0.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.Group
        Me.txtSumKOSU_0.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.txtSumKOSU_0.Text = "1,234"
        Me.txtSumKOSU_0.Top = 0.03937005!
        Me.txtSumKOSU_0.Width = 0.944882!
        '
        'txtSumKOSU_1
        '
        Me.txtSumKOSU_1.DataField = "KOSU_1"
        Me.txtSumKOSU_1.Height = 0.1574803!
        Me.txtSumKOSU_1.Left = 2.677166!
        Me.txtSumKOSU_1.Name = "txtSumKOSU_1"
        Me.txtSumKOSU_1.OutputFormat = resources.GetString("txtSumKOSU_1.OutputFormat")
        Me.txtSumKOSU_1.Style = "font-family: ＭＳ ゴシック; font-size: 11.25pt; text-align: right"
        Me.txtSumKOSU_1.SummaryGroup = "GroupHeader1"
        Me.txtSumKOSU_1.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.Group
        Me.txtSumKOSU_1.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.txtSumKOSU_1.Text = "1,234"
        Me.txtSumKOSU_1.Top = 0.03937008!
        Me.txtSumKOSU_1.Width = 0.944882!
        '
        'txtSumKOSU_2
        '
        Me.txtSumKOSU_2.DataField = "KOSU_2"
        Me.txtSumKOSU_2.Height = 0.1574803!
        Me.txtSumKOSU_2.Left = 3.700787!
        Me.txtSumKOSU_2.Name = "txtSumKOSU_2"
        Me.txtSumKOSU_2.OutputFormat = resources.GetString("txtSumKOSU_2.OutputFormat")
        Me.txtSumKOSU_2.Style = "font-family: ＭＳ ゴシック; font-size: 11.25pt; text-align: right"
        Me.txtSumKOSU_2.SummaryGroup = "GroupHeader1"
        Me.txtSumKOSU_2.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.Group
        Me.txtSumKOSU_2.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.txtSumKOSU_2.Text = "1,234"
        Me.txtSumKOSU_2.Top = 0.03937008!
        Me.txtSumKOSU_2.Width = 0.944882!
        '
        'txtSumKOSU_3
        '
        Me.txtSumKOSU_3.DataField = "KOSU_3"
        Me.txtSumKOSU_3.Height = 0.1574803!
        Me.txtSumKOSU_3.Left = 4.72441!
        Me.txtSumKOSU_3.Name = "txtSumKOSU_3"
        Me.txtSumKOSU_3.OutputFormat = resources.GetString("txtSumKOSU_3.OutputFormat")
        Me.txtSumKOSU_3.Style = "font-family: ＭＳ ゴシック; font-size: 11.25pt; text-align: right"
        Me.txtSumKOSU_3.SummaryGroup = "GroupHeader1"
        Me.txtSumKOSU_3.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.Group
        Me.txtSumKOSU_3.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.txtSumKOSU_3.Text = "1,234"
        Me.txtSumKOSU_3.Top = 0.03937008!
        Me.txtSumKOSU_3.Width = 0.944882!
        '
        'txtSumKOSU_4
        '
        Me.txtSumKOSU_4.DataField = "KOSU_4"
        Me.txtSumKOSU_4.Height = 0.1574803!
        Me.txtSumKOSU_4.Left = 5.748032!
        Me.txtSumKOSU_4.Name = "txtSumKOSU_4"
        Me.txtSumKOSU_4.OutputFormat = resources.GetString("txtSumKOSU_4.OutputFormat")
        Me.txtSumKOSU_4.Style = "font-family: ＭＳ ゴシック; font-size: 11.25pt; text-align: right"
        Me.txtSumKOSU_4.SummaryGroup = "GroupHeader1"
        Me.txtSumKOSU_4.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.Group
        Me.txtSumKOSU_4.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.txtSumKOSU_4.Text = "1,234"
        Me.txtSumKOSU_4.Top = 0.03937008!
        Me.txtSumKOSU_4.Width = 0.944882!
        '
        'txt見込_0
        '
        Me.txt見込_0.Height = 0.1574803!
        Me.txt見込_0.Left = 1.889764!
        Me.txt見込_0.Name = "txt見込_0"
        Me.txt見込_0.OutputFormat = resources.GetString("txt見込_0.OutputFormat")
        Me.txt見込_0.Style = "font-family: ＭＳ ゴシック; font-size: 11.25pt; text-align: right"
        Me.txt見込_0.Text = "1,234"
        Me.txt見込_0.Top = 0.2755906!
        Me.txt見込_0.Width = 0.7086616!
        '
        'txt見込_1
        '
        Me.txt見込_1.Height = 0.1574803!
        Me.txt見込_1.Left = 2.913385!
        Me.txt見込_1.Name = "txt見込_1"
        Me.txt見込_1.OutputFormat = resources.GetString("txt見込_1.OutputFormat")
        Me.txt見込_1.Style = "font-family: ＭＳ ゴシック; font-size: 11.25pt; text-align: right"
        Me.txt見込_1.Text = "1,234"
        Me.txt見込_1.Top = 0.2755906!
        Me.txt見込_1.Width = 0.7086616!
        '
        'txt見込_2
        '
        Me.txt見込_2.Height = 0.1574803!
        Me.txt見込_2.Left = 3.937008!
        Me.txt見込_2.Name = "txt見込_2"
        Me.txt見込_2.OutputFormat = resources.GetString("txt見込_2.OutputFormat")
        Me.txt見込_2.Style = "font-family: ＭＳ ゴシック; font-size: 11.25pt; text-align: right"
        Me.txt見込_2.Text = "1,234"
        Me.txt見込_2.Top = 0.2755906!
        Me.txt見込_2.Width = 0.7086616!
        '
        'txt見込_3
        '
        Me.txt見込_3.Height = 0.1574803!
        Me.txt見込_3.Left = 4.96063!
        Me.txt見込_3.Name = "txt見込_3"
        Me.txt見込_3.OutputFormat = resources.GetString("txt見込_3.OutputFormat")
        Me.txt見込_3.Style = "font-family: ＭＳ ゴシック; font-size: 11.25pt; text-align: right"
        Me.txt見込_3.Text = "1,234"
        Me.txt見込_3.Top = 0.2755906!
        Me.txt見込_3.Width = 0.7086601!
        '
        'txt見込_4
        '
        Me.txt見込_4.Height = 0.1574803!
        Me.txt見込_4.Left = 5.984253!
        Me.txt見込_4.Name = "txt見込_4"
        Me.txt見込_4.OutputFormat = resources.GetString("txt見込_4.OutputFormat")
        Me.txt見込_4.Style = "font-family: ＭＳ ゴシック; font-size: 11.25pt; text-align: right"
        Me.txt見込_4.Text = "1,234"
        Me.txt見込_4.Top = 0.2755906!
        Me.txt見込_4.Width = 0.708662!
        '
        'Label8
        '
        Me.Label8.Height = 0.1574803!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 1.062992!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "font-size: 9pt; text-align: left; vertical-align: middle"
        Me.Label8.Text = "合　計"
        Me.Label8.Top = 0.03937008!
        Me.Label8.Width = 0.472441!
        '
        'Label9
        '
        Me.Label9.Height = 0.1574803!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 1.062992!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "font-size: 9pt; text-align: left; vertical-align: middle"
        Me.Label9.Text = "見込み"
        Me.Label9.Top = 0.2755906!
        Me.Label9.Width = 0.472441!
        '
        'Line1
        '
        Me.Line1.Height = 0!
        Me.Line1.Left = 0.07874016!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.2165354!
        Me.Line1.Width = 6.653543!
        Me.Line1.X1 = 0.07874016!
        Me.Line1.X2 = 6.732284!
        Me.Line1.Y1 = 0.2165354!
        Me.Line1.Y2 = 0.2165354!
        '
        'txtSumHKOSU_0
        '
        Me.txtSumHKOSU_0.DataField = "HKOSU_0"
        Me.txtSumHKOSU_0.Height = 0.1574803!
        Me.txtSumHKOSU_0.Left = 1.653543!
        Me.txtSumHKOSU_0.Name = "txtSumHKOSU_0"
        Me.txtSumHKOSU_0.OutputFormat = resources.GetString("txtSumHKOSU_0.OutputFormat")
        Me.txtSumHKOSU_0.Style = "font-family: ＭＳ ゴシック; font-size: 8.25pt; text-align: right"
        Me.txtSumHKOSU_0.SummaryGroup = "GroupHeader1"
        Me.txtSumHKOSU_0.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.Group
        Me.txtSumHKOSU_0.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.txtSumHKOSU_0.Text = "1"
        Me.txtSumHKOSU_0.Top = 0.2755906!
        Me.txtSumHKOSU_0.Visible = False
        Me.txtSumHKOSU_0.Width = 0.2362206!
        '
        'txtSumHKOSU_1
        '
        Me.txtSumHKOSU_1.DataField = "HKOSU_1"
        Me.txtSumHKOSU_1.Height = 0.1574803!
        Me.txtSumHKOSU_1.Left = 2.677166!
        Me.txtSumHKOSU_1.Name = "txtSumHKOSU_1"
        Me.txtSumHKOSU_1.OutputFormat = resources.GetString("txtSumHKOSU_1.OutputFormat")
        Me.txtSumHKOSU_1.Style = "font-family: ＭＳ ゴシック; font-size: 8.25pt; text-align: right"
        Me.txtSumHKOSU_1.SummaryGroup = "GroupHeader1"
        Me.txtSumHKOSU_1.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.Group
        Me.txtSumHKOSU_1.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.txtSumHKOSU_1.Text = "1"
        Me.txtSumHKOSU_1.Top = 0.2755906!
        Me.txtSumHKOSU_1.Visible = False
        Me.txtSumHKOSU_1.Width = 0.2362204!
        '
        'txtSumHKOSU_2
        '
        Me.txtSumHKOSU_2.DataField = "HKOSU_2"
        Me.txtSumHKOSU_2.Height = 0.1574803!
        Me.txtSumHKOSU_2.Left = 3.700787!
        Me.txtSumHKOSU_2.Name = "txtSumHKOSU_2"
        Me.txtSumHKOSU_2.OutputFormat = resources.GetString("txtSumHKOSU_2.OutputFormat")
        Me.txtSumHKOSU_2.Style = "font-family: ＭＳ ゴシック; font-size: 8.25pt; text-align: right"
        Me.txtSumHKOSU_2.SummaryGroup = "GroupHeader1"
        Me.txtSumHKOSU_2.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.Group
        Me.txtSumHKOSU_2.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.txtSumHKOSU_2.Text = "1"
        Me.txtSumHKOSU_2.Top = 0.2755906!
        Me.txtSumHKOSU_2.Visible = False
        Me.txtSumHKOSU_2.Width = 0.2362203!
        '
        'txtSumHKOSU_3
        '
        Me.txtSumHKOSU_3.DataField = "HKOSU_3"
        Me.txtSumHKOSU_3.Height = 0.1574803!
        Me.txtSumHKOSU_3.Left = 4.72441!
        Me.txtSumHKOSU_3.Name = "txtSumHKOSU_3"
        Me.txtSumHKOSU_3.OutputFormat = resources.GetString("txtSumHKOSU_3.OutputFormat")
        Me.txtSumHKOSU_3.Style = "font-family: ＭＳ ゴシック; font-size: 8.25pt; text-align: right"
        Me.txtSumHKOSU_3.SummaryGroup = "GroupHeader1"
        Me.txtSumHKOSU_3.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.Group
        Me.txtSumHKOSU_3.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.txtSumHKOSU_3.Text = "1"
        Me.txtSumHKOSU_3.Top = 0.2755906!
        Me.txtSumHKOSU_3.Visible = False
        Me.txtSumHKOSU_3.Width = 0.2362203!
        '
        'txtSumHKOSU_4
        '
        Me.txtSumHKOSU_4.DataField = "HKOSU_4"
        Me.txtSumHKOSU_4.Height = 0.1574803!
        Me.txtSumHKOSU_4.Left = 5.748032!
        Me.txtSumHKOSU_4.Name = "txtSumHKOSU_4"
        Me.txtSumHKOSU_4.OutputFormat = resources.GetString("txtSumHKOSU_4.OutputFormat")
        Me.txtSumHKOSU_4.Style = "font-family: ＭＳ ゴシック; font-size: 8.25pt; text-align: right"
        Me.txtSumHKOSU_4.SummaryGroup = "GroupHeader1"
        Me.txtSumHKOSU_4.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.Group
        Me.txtSumHKOSU_4.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.txtSumHKOSU_4.Text = "1"
        Me.txtSumHKOSU_4.Top = 0.2755906!
        Me.txtSumHKOSU_4.Visible = False
        Me.txtSumHKOSU_4.Width = 0.2362203!
        '
        'Line7
        '
        Me.Line7.Height = 0!
        Me.Line7.Left = 0.07874016!
        Me.Line7.LineWeight = 1.0!
        Me.Line7.Name = "Line7"
        Me.Line7.Top = 0!
        Me.Line7.Width = 6.653543!
        Me.Line7.X1 = 0.07874016!
        Me.Line7.X2 = 6.732284!
        Me.Line7.Y1 = 0!
        Me.Line7.Y2 = 0!
        '
        'rptFuriwake
        '
        Me.MasterReport = False
        Me.PageSettings.DefaultPaperSize = False
        Me.PageSettings.Margins.Bottom = 0.0!
        Me.PageSettings.Margins.Left = 0.1968504!
        Me.PageSettings.Margins.Right = 0.0!
        Me.PageSettings.Margins.Top = 0.1968504!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
        Me.PageSettings.PaperHeight = 9.84252!
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.B5
        Me.PageSettings.PaperWidth = 6.929134!
        Me.PrintWidth = 6.762467!
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-style: normal; text-decoration: none; font-weight: normal; font-size: 10pt; color:" &
            " Black; font-family: MS UI Gothic; ddo-char-set: 128", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 14pt; font-weight: bold", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.lblTitle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDATE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKosu_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKosu_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKosu_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKosu_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKyaku_NM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKosu_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHKOSU_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHKOSU_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHKOSU_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHKOSU_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHKOSU_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtJAN_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtJanNM_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSiire_NM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHinban_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKosuHatyuu_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtJAN_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtJanNM_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHinban_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtJAN_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtJanNM_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHinban_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtJAN_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtJanNM_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHinban_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtJAN_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtJanNM_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHinban_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDenp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKosuHatyuu_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKosuHatyuu_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKosuHatyuu_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKosuHatyuu_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtS_DATE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDenpSub, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHaifun, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTEIKA_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTEIKA_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTEIKA_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTEIKA_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTEIKA_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSumKOSU_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSumKOSU_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSumKOSU_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSumKOSU_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSumKOSU_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt見込_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt見込_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt見込_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt見込_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt見込_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSumHKOSU_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSumHKOSU_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSumHKOSU_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSumHKOSU_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSumHKOSU_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    Private WithEvents lblTitle As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents txtKosu_1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtKosu_2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtKosu_3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtKosu_4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtKyaku_NM As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtKosu_0 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Its DataField is set to KEY at run time, so a new header prints each time the key built in
    ''' FetchData changes.
    ''' </summary>
    Private WithEvents GroupHeader1 As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
    Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents txtJAN_0 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtJanNM_0 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtSiire_NM As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtHinban_0 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Bound to SumHKOSU_0. GroupFooter1_Format reads its text back as a number to compute the
    ''' remaining quantity.
    ''' </summary>
    Private WithEvents txtKosuHatyuu_0 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents txtJAN_1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtJanNM_1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtHinban_1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtJAN_2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtJanNM_2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtHinban_2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtJAN_3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtJanNM_3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtHinban_3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtJAN_4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtJanNM_4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtHinban_4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Shows the slip number. txtHaifun and txtDenpSub to its right complete it as
    ''' number-hyphen-sub-number.
    ''' </summary>
    Private WithEvents txtDenp As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtKosuHatyuu_1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtKosuHatyuu_2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtKosuHatyuu_3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtKosuHatyuu_4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtS_DATE As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Its Format handler computes the remaining quantities and sets the page break for the next
    ''' slip.
    ''' </summary>
    Private WithEvents GroupFooter1 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
    ''' <summary>
    ''' Subtotal of KOSU_0 over the rows of one GroupHeader1 group. The count restarts at each new
    ''' key, and GroupFooter1_Format reads it back.
    ''' </summary>
    Private WithEvents txtSumKOSU_0 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtSumKOSU_1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtSumKOSU_2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtSumKOSU_3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtSumKOSU_4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Has no DataField. Its text is written only by GroupFooter1_Format, one such box for each of
    ''' the five columns.
    ''' </summary>
    Private WithEvents txt見込_0 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txt見込_1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txt見込_2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txt見込_3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txt見込_4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents CrossSectionBox1 As GrapeCity.ActiveReports.SectionReportModel.CrossSectionBox
    Private WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line3 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line4 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line5 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents CrossSectionLine1 As GrapeCity.ActiveReports.SectionReportModel.CrossSectionLine
    Private WithEvents CrossSectionLine2 As GrapeCity.ActiveReports.SectionReportModel.CrossSectionLine
    Private WithEvents CrossSectionLine3 As GrapeCity.ActiveReports.SectionReportModel.CrossSectionLine
    Private WithEvents CrossSectionLine4 As GrapeCity.ActiveReports.SectionReportModel.CrossSectionLine
    Private WithEvents CrossSectionLine5 As GrapeCity.ActiveReports.SectionReportModel.CrossSectionLine
    Private WithEvents Line6 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents lblDATE As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Its visibility is switched per group in GroupHeader1_BeforePrint, together with txtHaifun.
    ''' </summary>
    Private WithEvents txtDenpSub As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Hidden in the designer, so the per-row HKOSU_0 value it binds never prints.
    ''' </summary>
    Private WithEvents txtHKOSU_0 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtHKOSU_1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtHKOSU_2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtHKOSU_3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtHKOSU_4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Hidden in the designer, so the HKOSU_0 subtotal it holds does not print.
    ''' </summary>
    Private WithEvents txtSumHKOSU_0 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtSumHKOSU_1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtSumHKOSU_2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtSumHKOSU_3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtSumHKOSU_4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Fixed "-" text with no DataField. It appears only when the sub-number is above 0.
    ''' </summary>
    Private WithEvents txtHaifun As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Line7 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line8 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' Receives either a formatted price string or an empty string from FetchData, depending on
    ''' whether column 0 has a JAN.
    ''' </summary>
    Private WithEvents txtTEIKA_0 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtTEIKA_1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtTEIKA_2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtTEIKA_3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtTEIKA_4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label

    '-----------------------------------------------------------------------
    '発生イベント：帳票初期化・イベント
    '・データ項目値クリア
    '-----------------------------------------------------------------------
    Private Sub rptFuriwake_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
        'バインドプロパティセット
        With GroupHeader1
            'グループ化(グループキー項目)
            .DataField = "KEY"
            '印字制御設定
            .GroupKeepTogether = GrapeCity.ActiveReports.SectionReportModel.GroupKeepTogether.All       'ページ内での押込み
            ' The group is kept together with its header where it fits, so a slip does not split
            ' across pages when it need not.
            .KeepTogether = True                                                    '行単位での押込み
            ' The header never starts a page itself. Page breaks come only from
            ' GroupFooter1_Format.
            .NewPage = GrapeCity.ActiveReports.SectionReportModel.NewPage.None                      '改ページなし
            ' The header repeats on every page a slip spans, so a long customer list keeps its
            ' product columns above it.
            .RepeatStyle = GrapeCity.ActiveReports.SectionReportModel.RepeatStyle.All   'ページ&カラムの出力単位でヘッダー印字
        End With

        'データ項目名を渡します。
        Me.Fields.Add("KEY")                  'KEY
        ' These names must match the DataField of each control and the names set in FetchData
        ' exactly.
        Me.Fields.Add("S_DATE")               'S_DATE
        ' Printed once per group in the header, taken from the lookup of the supplier code in
        ' FetchData.
        Me.Fields.Add("SIIRE_NM")             'SIIRE_NM
        ' Slip number and sub-number are stored as integers. GroupHeader1_BeforePrint reads the
        ' sub-number back from the control text.
        Me.Fields.Add("DENP")                 'DENP
        Me.Fields.Add("DENP_SUB")             'DENP_SUB

        ' Suffix n on every per-column field matches index n of udtColum in FetchData, for columns
        ' 0 through 4.
        Me.Fields.Add("JAN_0")
        Me.Fields.Add("JAN_1")
        Me.Fields.Add("JAN_2")
        Me.Fields.Add("JAN_3")
        Me.Fields.Add("JAN_4")

        ' Product names print in a fixed-height box that cannot grow, so long names are cut off
        ' rather than widening the header.
        Me.Fields.Add("JAN_NM_0")
        Me.Fields.Add("JAN_NM_1")
        Me.Fields.Add("JAN_NM_2")
        Me.Fields.Add("JAN_NM_3")
        Me.Fields.Add("JAN_NM_4")

        ' Product number for each column, copied as a string without formatting.
        Me.Fields.Add("HINBAN_0")
        Me.Fields.Add("HINBAN_1")
        Me.Fields.Add("HINBAN_2")
        Me.Fields.Add("HINBAN_3")
        Me.Fields.Add("HINBAN_4")

        ' Customer code and name. Only KYAKU_NM is given a value in FetchData.
        Me.Fields.Add("KYAKU")
        Me.Fields.Add("KYAKU_NM")
        ' Allocated quantity per column, stored as text already formatted in FetchData.
        Me.Fields.Add("KOSU_0")
        Me.Fields.Add("KOSU_1")
        Me.Fields.Add("KOSU_2")
        Me.Fields.Add("KOSU_3")
        Me.Fields.Add("KOSU_4")

        ' Per-row ordered quantity as an unformatted decimal. It feeds only the hidden HKOSU
        ' controls and their hidden subtotals.
        Me.Fields.Add("HKOSU_0")
        Me.Fields.Add("HKOSU_1")
        Me.Fields.Add("HKOSU_2")
        Me.Fields.Add("HKOSU_3")
        Me.Fields.Add("HKOSU_4")
        ' SumHKOSU_n carries the ordered quantity per column. It is set on every row, but only the
        ' group header shows it.
        Me.Fields.Add("SumHKOSU_0")
        Me.Fields.Add("SumHKOSU_1")
        Me.Fields.Add("SumHKOSU_2")
        Me.Fields.Add("SumHKOSU_3")
        Me.Fields.Add("SumHKOSU_4")

        ' List price per column, stored as text: empty when the column has no JAN, otherwise
        ' formatted with thousands separators.
        Me.Fields.Add("TEIKA_0")
        Me.Fields.Add("TEIKA_1")
        Me.Fields.Add("TEIKA_2")
        Me.Fields.Add("TEIKA_3")
        Me.Fields.Add("TEIKA_4")

        ' The time is taken once when data initializes, so every page shows the same print time.
        lblDATE.Text = Format(Now, "印字日時 : yyyy年MM月dd日 HH:mm:ss")

    End Sub

    '-----------------------------------------------------------------------
    '発生イベント：データ・イベント
    '・データ項目値割当
    '-----------------------------------------------------------------------
    Private Sub rptFuriwake_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
        ' mintI advances once per row and is not reset in this class, so a second run of the same
        ' instance yields no rows. An empty list ends the report on the first fetch.
        If mintI >= glstFuri.Count Then
            ' Tells the report there are no more rows. The last group footer is then formatted
            ' after this fetch.
            eArgs.EOF = True
            ' Cleared so that the last group footer, which reads the flag after this fetch, adds
            ' no page break after the final slip.
            mblnNewPage = False
        Else
            ' One report row: a customer line with header data for its slip and five product
            ' columns in udtColum.
            Dim udtFuri As Furiwake
            ' udtColum of this row must hold indexes 0 through 4, since every one of them is read
            ' below.
            udtFuri = glstFuri.Item(mintI)

            'ヘッダーのグルーピング
            mintDenp = udtFuri.intDENP
            ' Taken before the comparison below, so the old values still describe the previous
            ' row.
            mintDenpSub = udtFuri.intDENP_SUB
            ' Both old values start at -1, so the first row never asks for a page break, while any
            ' later change of slip number or sub-number does. GroupFooter1_Format reads the flag
            ' and must see the value set for the row that follows the group.
            If (mintOldDenp <> -1 And mintOldDenp <> mintDenp) Or (mintOldDenpSub <> -1 And mintOldDenpSub <> mintDenpSub) Then
                ' For example, rows with slips 100-1, 100-1 and 100-2: the third fetch sees the
                ' sub-number change and sets True.
                mblnNewPage = True
            Else
                ' Same slip as the previous row, or first row of the list, so no page break is
                ' requested.
                mblnNewPage = False
            End If
            ' Stored only after the comparison, so the next fetch compares against this row.
            mintOldDenp = mintDenp
            mintOldDenpSub = mintDenpSub

            ' Group key is the slip number zero-padded to 8 digits plus the sub-number as 2
            ' digits, e.g. 1234 and 5 give "0000123405". Rows must arrive ordered by this key,
            ' since a new group starts whenever it changes. Slips only stay apart while the number
            ' fits 8 digits and the sub-number fits 2.
            Fields("KEY").Value = udtFuri.intDENP.ToString.PadLeft(8, "0"c) & udtFuri.intDENP_SUB.ToString("00")
            ' S_DATE arrives as an 8-digit number and the custom format inserts the slashes, e.g.
            ' 20121230 becomes "2012/12/30".
            Fields("S_DATE").Value = udtFuri.intS_DATE.ToString("0000/00/00")
            ' Stored as integers, so the header shows them without padding. The zero padding
            ' exists only in KEY.
            Fields("DENP").Value = udtFuri.intDENP
            Fields("DENP_SUB").Value = udtFuri.intDENP_SUB
            ' Supplier name looked up in gdtbSIIRE by the row's supplier code through
            ' fncGetNM_MyTable.
            Fields("SIIRE_NM").Value = fncGetNM_MyTable(gdtbSIIRE, udtFuri.intSIIRE) '仕入名

            ' "#" turns a zero JAN into an empty string. GroupHeader1_BeforePrint relies on that
            ' empty text to hide the column's ordered and total quantities, so an unused column
            ' must carry JAN 0.
            Fields("JAN_0").Value = udtFuri.udtColum(0).lngJAN.ToString("#")          'JANコード
            ' Name and product number are copied even when the JAN is 0. An empty column shows
            ' whatever text the row carries.
            Fields("JAN_NM_0").Value = udtFuri.udtColum(0).strJAN_NM                  'JAN名称
            Fields("HINBAN_0").Value = udtFuri.udtColum(0).strHINBAN                  '品番
            ' "#,###" prints zero as an empty string, so a customer with nothing allocated in a
            ' column gets a blank cell, while 1234 gives "1,234".
            Fields("KOSU_0").Value = udtFuri.udtColum(0).decKOSU.ToString("#,###")    '個数
            ' Stored unformatted, unlike KOSU_0. Formatting comes from the bound control's
            ' OutputFormat.
            Fields("HKOSU_0").Value = udtFuri.udtColum(0).decHKOSU                    '発注個数

            ' Columns 1 to 4 repeat the column 0 pattern exactly. A change to one column's
            ' formatting must be made in all five to keep the header rules consistent.
            Fields("JAN_1").Value = udtFuri.udtColum(1).lngJAN.ToString("#")          'JANコード
            Fields("JAN_NM_1").Value = udtFuri.udtColum(1).strJAN_NM                  'JAN名称
            Fields("HINBAN_1").Value = udtFuri.udtColum(1).strHINBAN                  '品番
            Fields("KOSU_1").Value = udtFuri.udtColum(1).decKOSU.ToString("#,###")    '個数
            Fields("HKOSU_1").Value = udtFuri.udtColum(1).decHKOSU                    '発注個数

            Fields("JAN_2").Value = udtFuri.udtColum(2).lngJAN.ToString("#")          'JANコード
            Fields("JAN_NM_2").Value = udtFuri.udtColum(2).strJAN_NM                  'JAN名称
            Fields("HINBAN_2").Value = udtFuri.udtColum(2).strHINBAN                  '品番
            Fields("KOSU_2").Value = udtFuri.udtColum(2).decKOSU.ToString("#,###")    '個数
            Fields("HKOSU_2").Value = udtFuri.udtColum(2).decHKOSU                    '発注個数

            Fields("JAN_3").Value = udtFuri.udtColum(3).lngJAN.ToString("#")          'JANコード
            Fields("JAN_NM_3").Value = udtFuri.udtColum(3).strJAN_NM                  'JAN名称
            Fields("HINBAN_3").Value = udtFuri.udtColum(3).strHINBAN                  '品番
            Fields("KOSU_3").Value = udtFuri.udtColum(3).decKOSU.ToString("#,###")    '個数
            Fields("HKOSU_3").Value = udtFuri.udtColum(3).decHKOSU                    '発注個数

            Fields("JAN_4").Value = udtFuri.udtColum(4).lngJAN.ToString("#")          'JANコード
            Fields("JAN_NM_4").Value = udtFuri.udtColum(4).strJAN_NM                  'JAN名称
            Fields("HINBAN_4").Value = udtFuri.udtColum(4).strHINBAN                  '品番
            Fields("KOSU_4").Value = udtFuri.udtColum(4).decKOSU.ToString("#,###")    '個数
            Fields("HKOSU_4").Value = udtFuri.udtColum(4).decHKOSU                    '発注個数

            ' The looked-up name is put in front of the customer name. A result of "未登録" is
            ' dropped, so only the customer name prints.
            mstrS_Main91 = fncGetNM_MyTable(gdtbS_MAIN91, udtFuri.intSKUBN1)
            ' Exact string match: only this value is dropped, and any other lookup result is kept
            ' as the prefix.
            If mstrS_Main91 = "未登録" Then mstrS_Main91 = ""
            ' The prefix is joined to the name with no separator. The detail box cannot grow, so a
            ' long result is cut off at its width.
            Fields("KYAKU_NM").Value = mstrS_Main91 & udtFuri.strKYAKU_NM

            ' Ordered quantities are set as raw decimals. txtKosuHatyuu_n formats them, and
            ' GroupFooter1_Format converts that text back with fncCheck_CInt.
            Fields("SumHKOSU_0").Value = udtFuri.udtColum(0).decSumHKOSU
            Fields("SumHKOSU_1").Value = udtFuri.udtColum(1).decSumHKOSU
            Fields("SumHKOSU_2").Value = udtFuri.udtColum(2).decSumHKOSU
            Fields("SumHKOSU_3").Value = udtFuri.udtColum(3).decSumHKOSU
            Fields("SumHKOSU_4").Value = udtFuri.udtColum(4).decSumHKOSU
            ' "#,##0" would print "0" for an empty column, so the list price is blanked explicitly
            ' when the JAN is 0.
            If udtFuri.udtColum(0).lngJAN = 0 Then
                Fields("TEIKA_0").Value = ""
            Else
                ' A product with a list price of 0 still shows "0" here, and 1500 gives "1,500".
                ' Only a JAN of 0 blanks the cell.
                Fields("TEIKA_0").Value = udtFuri.udtColum(0).decTEIKA.ToString("#,##0")  '定価
            End If
            If udtFuri.udtColum(1).lngJAN = 0 Then
                Fields("TEIKA_1").Value = ""
            Else
                Fields("TEIKA_1").Value = udtFuri.udtColum(1).decTEIKA.ToString("#,##0")  '定価
            End If
            If udtFuri.udtColum(2).lngJAN = 0 Then
                Fields("TEIKA_2").Value = ""
            Else
                Fields("TEIKA_2").Value = udtFuri.udtColum(2).decTEIKA.ToString("#,##0")  '定価
            End If
            If udtFuri.udtColum(3).lngJAN = 0 Then
                Fields("TEIKA_3").Value = ""
            Else
                Fields("TEIKA_3").Value = udtFuri.udtColum(3).decTEIKA.ToString("#,##0")  '定価
            End If
            If udtFuri.udtColum(4).lngJAN = 0 Then
                Fields("TEIKA_4").Value = ""
            Else
                Fields("TEIKA_4").Value = udtFuri.udtColum(4).decTEIKA.ToString("#,##0")  '定価
            End If

            ' Advanced only after all fields are filled, so the next fetch reads the following
            ' list entry.
            mintI += 1
            ' Asks the report to print this row and call FetchData again.
            eArgs.EOF = False
        End If
    End Sub

    ''' <summary>
    ''' Detail rows take their values straight from the fields bound in FetchData; nothing is
    ''' adjusted before printing.
    ''' </summary>
    Private Sub Detail_BeforePrint(sender As Object, e As EventArgs) Handles Detail.BeforePrint

    End Sub

    Private Sub Detail_Format(sender As Object, e As EventArgs) Handles Detail.Format

    End Sub

    ''' <summary>
    ''' Runs after the header controls are bound for the group, so their Text already holds this
    ''' slip's values.
    ''' </summary>
    Private Sub GroupHeader1_BeforePrint(sender As Object, e As EventArgs) Handles GroupHeader1.BeforePrint
        ' The hyphen and sub-number print only for a sub-number above 0, so a slip without one
        ' shows the bare slip number.
        If fncCheck_CInt(txtDenpSub.Text) > 0 Then
            txtHaifun.Visible = True
            txtDenpSub.Visible = True
        Else
            txtHaifun.Visible = False
            txtDenpSub.Visible = False
        End If
        ' These controls are hidden when the JAN is empty. txtSumKOSU_n sits in GroupFooter1 and
        ' keeps the visibility set here until the next group header prints.
        If txtJAN_0.Text = "" Then
            ' Hiding a control leaves its Text intact, so GroupFooter1_Format still reads these
            ' hidden values.
            txtSumKOSU_0.Visible = False
            txtKosuHatyuu_0.Visible = False
        Else
            txtSumKOSU_0.Visible = True
            txtKosuHatyuu_0.Visible = True
        End If
        ' Same rule for column 1. Each column is decided on its own, so any mix of used and empty
        ' columns prints correctly.
        If txtJAN_1.Text = "" Then
            txtSumKOSU_1.Visible = False
            txtKosuHatyuu_1.Visible = False
        Else
            txtSumKOSU_1.Visible = True
            txtKosuHatyuu_1.Visible = True
        End If
        If txtJAN_2.Text = "" Then
            txtSumKOSU_2.Visible = False
            txtKosuHatyuu_2.Visible = False
        Else
            txtSumKOSU_2.Visible = True
            txtKosuHatyuu_2.Visible = True
        End If
        If txtJAN_3.Text = "" Then
            txtSumKOSU_3.Visible = False
            txtKosuHatyuu_3.Visible = False
        Else
            txtSumKOSU_3.Visible = True
            txtKosuHatyuu_3.Visible = True
        End If
        If txtJAN_4.Text = "" Then
            txtSumKOSU_4.Visible = False
            txtKosuHatyuu_4.Visible = False
        Else
            txtSumKOSU_4.Visible = True
            txtKosuHatyuu_4.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' The footer's values are set in GroupFooter1_Format rather than here.
    ''' </summary>
    Private Sub GroupFooter1_BeforePrint(sender As Object, e As EventArgs) Handles GroupFooter1.BeforePrint

    End Sub

    ''' <summary>
    ''' The footer is formatted once per group, after the subtotals in txtSumKOSU_n have been
    ''' accumulated over its rows.
    ''' </summary>
    Private Sub GroupFooter1_Format(sender As Object, e As EventArgs) Handles GroupFooter1.Format
        ' Remaining expected quantity is the ordered quantity minus the group's allocated
        ' subtotal, e.g. ordered 120 and allocated 90 give "30". "#,###" leaves the cell blank
        ' when the two match and shows over-allocation with a minus sign, e.g. "-10".
        txt見込_0.Text = (fncCheck_CInt(txtKosuHatyuu_0.Text) - fncCheck_CInt(txtSumKOSU_0.Text)).ToString("#,###")
        ' Same subtraction for columns 1 to 4. For example, ordered 50 and allocated 60 gives
        ' "-10".
        txt見込_1.Text = (fncCheck_CInt(txtKosuHatyuu_1.Text) - fncCheck_CInt(txtSumKOSU_1.Text)).ToString("#,###")
        txt見込_2.Text = (fncCheck_CInt(txtKosuHatyuu_2.Text) - fncCheck_CInt(txtSumKOSU_2.Text)).ToString("#,###")
        txt見込_3.Text = (fncCheck_CInt(txtKosuHatyuu_3.Text) - fncCheck_CInt(txtSumKOSU_3.Text)).ToString("#,###")
        txt見込_4.Text = (fncCheck_CInt(txtKosuHatyuu_4.Text) - fncCheck_CInt(txtSumKOSU_4.Text)).ToString("#,###")
        ' This runs after FetchData has already read the row that ended the group, so mblnNewPage
        ' describes that next row. The page break goes after the footer only when that row belongs
        ' to a different slip, which keeps each slip on its own page.
        If mblnNewPage = True Then
            ' The break is placed after the footer, so each slip's totals stay on its own page and
            ' the next slip starts fresh.
            Me.GroupFooter1.NewPage = GrapeCity.ActiveReports.SectionReportModel.NewPage.After
        Else
            ' The NewPage setting stays on the section between groups, so it must be reset here
            ' whenever the next row belongs to the same slip.
            Me.GroupFooter1.NewPage = GrapeCity.ActiveReports.SectionReportModel.NewPage.None
        End If
    End Sub

End Class
