' Defines a GrapeCity MultiRow template that runs InitializeComponent when constructed.
Partial Public Class Template_H0322WS
    Inherits GrapeCity.Win.MultiRow.Template

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub
End Class
