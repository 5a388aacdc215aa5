' Stand-in for the GrapeCity ActiveReports report engine (a renderer, not rebuilt): the sections and controls
' a report's designer code builds. Written from its callers; not the vendor's code.

Namespace GrapeCity.ActiveReports.SectionReportModel

    Public Enum NewPage
        None
        After
    End Enum

    Public Enum RepeatStyle
        None
        All
    End Enum

    Public Enum GroupKeepTogether
        None
        All
    End Enum

    Public Enum SummaryType
        None
        SubTotal
    End Enum

    Public Enum SummaryRunning
        None
        Group
    End Enum

    ''' <summary>A band of the report; its controls are placed relative to its top.</summary>
    Public MustInherit Class Section
        Public ReadOnly Property Controls As New List(Of ARControl)
        Public Property Name As String
        Public Property Height As Single
        Public Property NewPage As NewPage
        Public Event Format As EventHandler
        Public Event BeforePrint As EventHandler

        Friend Sub RaiseFormatAndBeforePrint()
            RaiseEvent Format(Me, EventArgs.Empty)
            RaiseEvent BeforePrint(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class PageHeader
        Inherits Section
    End Class

    Public Class PageFooter
        Inherits Section
    End Class

    Public Class Detail
        Inherits Section
        Public Property ColumnSpacing As Single
    End Class

    ''' <summary>Starts a group whenever the value of DataField changes.</summary>
    Public Class GroupHeader
        Inherits Section
        Public Property DataField As String
        Public Property GroupKeepTogether As GroupKeepTogether
        Public Property KeepTogether As Boolean
        Public Property RepeatStyle As RepeatStyle
    End Class

    Public Class GroupFooter
        Inherits Section
    End Class

    ''' <summary>A control in a section; Left/Top/Width/Height in inches.</summary>
    Public MustInherit Class ARControl
        Implements ComponentModel.ISupportInitialize
        Public Property Name As String
        Public Property Left As Single
        Public Property Top As Single
        Public Property Width As Single
        Public Property Height As Single
        Public Property Visible As Boolean = True

        Public Sub BeginInit() Implements ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A control that prints text, bound to a field through DataField.</summary>
    Public MustInherit Class TextControl
        Inherits ARControl
        Public Property DataField As String
        Public Property Text As String
        Public Property Style As String
    End Class

    Public Class Label
        Inherits TextControl
        Public Property HyperLink As String
    End Class

    Public Class TextBox
        Inherits TextControl
        Public Property OutputFormat As String
        Public Property CanGrow As Boolean = True
        Public Property SummaryGroup As String
        Public Property SummaryRunning As SummaryRunning
        Public Property SummaryType As SummaryType
    End Class

    Public Class Line
        Inherits ARControl
        Public Property LineWeight As Single
        Public Property X1 As Single
        Public Property X2 As Single
        Public Property Y1 As Single
        Public Property Y2 As Single
    End Class

    Public Class CrossSectionBox
        Inherits ARControl
        Public Property Bottom As Single
        Public Property Right As Single
        Public Property LineWeight As Single
    End Class

    Public Class CrossSectionLine
        Inherits ARControl
        Public Property Bottom As Single
        Public Property LineWeight As Single
    End Class

End Namespace

Namespace DDCssLib
    ''' <summary>A named style rule of the report's style sheet (kept, not applied).</summary>
    Public Class StyleSheetRule
        Public Sub New(style As String, name As String, Optional basedOn As String = "")
        End Sub
    End Class
End Namespace
