' Stand-in for the GrapeCity MultiRow grid: the template, its sections, styles, borders and enums,
' written from its callers (Template_H0322WS), not the vendor's code.
Namespace GrapeCity.Win.MultiRow

    ''' <summary>
    ''' These enums declare only a few of the library's members, for example just one EditMode and
    ''' three content alignments.
    ''' </summary>
    Public Enum LineStyle : None : Thin : End Enum
    Public Enum GradientStyle : None : Horizontal : End Enum
    Public Enum MultiRowContentAlignment : MiddleLeft : MiddleCenter : MiddleRight : End Enum
    Public Enum MultiRowTriState : NotSet : [True] : [False] : End Enum
    Public Enum MultiRowTextImageRelation : ImageBeforeText : End Enum
    Public Enum TextEffect : Flat : End Enum
    Public Enum ImeSentenceMode : [Single] : End Enum
    Public Enum CellButtonVisibility : ShowForCurrentCell : End Enum
    Public Enum HoverDirection : None : End Enum
    Public Enum ResizeMode : None : End Enum
    Public Enum MultiRowSelectionMode : [Default] : End Enum
    Public Enum EditMode : EditOnKeystrokeOrShortcutKey : End Enum

    ''' <summary>The layout of one grid row (Row) and of the column header sections above the rows.</summary>
    Public Class Template
        Inherits System.ComponentModel.Component
        Public ReadOnly Property Row As New Row()
        Public ReadOnly Property ColumnHeaders As New List(Of ColumnHeaderSection)
        Public Property Width As Integer
    End Class

    Public Class Section
        Public ReadOnly Property Cells As New List(Of Cell)
        Public Property Height As Integer
        Public Property Name As String
    End Class

    Public Class ColumnHeaderSection
        Inherits Section
    End Class

    ''' <summary>The template's row, and each grid row (cells cloned from the template's).</summary>
    Public Class Row
        Inherits Section
        Friend Sub New(Optional index As Integer = 0)
            _Index = index
        End Sub
        Public Property Border As Border
        Public ReadOnly Property Index As Integer
        Public Property Selectable As Boolean = True
        ''' <summary>When set, paints over the cells' own back colours.</summary>
        Public Property BackColor As Color
    End Class

    Public Class Line
        Public Sub New(style As LineStyle, color As Color)
            Me.Style = style : Me.Color = color
        End Sub
        Public ReadOnly Property Style As LineStyle
        Public ReadOnly Property Color As Color
    End Class

    Public Class Border
        Public Property Left As Line
        Public Property Top As Line
        Public Property Right As Line
        Public Property Bottom As Line
        Public Property Outline As Line

        Friend Sub Draw(g As Graphics, r As Rectangle)
            DrawLine(g, If(Left, Outline), r.Left, r.Top, r.Left, r.Bottom - 1)
            DrawLine(g, If(Top, Outline), r.Left, r.Top, r.Right - 1, r.Top)
            DrawLine(g, If(Right, Outline), r.Right - 1, r.Top, r.Right - 1, r.Bottom - 1)
            DrawLine(g, If(Bottom, Outline), r.Left, r.Bottom - 1, r.Right - 1, r.Bottom - 1)
        End Sub

        Private Shared Sub DrawLine(g As Graphics, l As Line, x1 As Integer, y1 As Integer, x2 As Integer, y2 As Integer)
            If l Is Nothing OrElse l.Style = LineStyle.None Then Exit Sub
            Using p As New Pen(l.Color)
                g.DrawLine(p, x1, y1, x2, y2)
            End Using
        End Sub
    End Class

    Public Class CellStyle
        Public Property BackColor As Color
        Public Property ForeColor As Color
        Public Property DisabledBackColor As Color
        Public Property DisabledForeColor As Color
        Public Property Font As Font
        Public Property Border As Border
        Public Property TextAlign As MultiRowContentAlignment
        Public Property GradientStyle As GradientStyle
        Public Property ImageAlign As MultiRowContentAlignment
        Public Property ImeMode As ImeMode
        Public Property ImeSentenceMode As ImeSentenceMode
        Public Property TextAngle As Single
        Public Property TextEffect As TextEffect
        Public Property TextImageRelation As MultiRowTextImageRelation
        Public Property TextIndent As Integer
        Public Property WordWrap As MultiRowTriState

        Friend Function Clone() As CellStyle
            Return DirectCast(MemberwiseClone(), CellStyle)
        End Function
    End Class

End Namespace
