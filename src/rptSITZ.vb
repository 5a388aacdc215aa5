''' <summary>
''' Purchase-slip list that fncPrint runs over gdtbPrint through DataSource and previews in frmView.
''' </summary>
Public Class rptSITZ
    Inherits GrapeCity.ActiveReports.SectionReport
End Class
