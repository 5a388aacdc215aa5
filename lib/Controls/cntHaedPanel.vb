Namespace cntHaedPanel
    ''' <summary>
    ''' Header panel. mcntHP_NAME: 0 title, 1 program id, 2 version, 3/4 store label/number,
    ''' 5/6 terminal label/number, 7 staff label, 8 staff code, 9 staff name; shown by mcntHP_Disp.
    ''' </summary>
    Public Class cntHeadPanel
        Inherits UserControl

        ''' <summary>
        ''' Callers fill these and then call mcntHP_Disp; nothing is shown until then.
        ''' </summary>
        Public mcntHP_NAME(9) As String
        Private ReadOnly mlbl(9) As Label

        Public Sub New()
            SuspendLayout()
            For i As Integer = 0 To 9
                mlbl(i) = New Label With {.AutoSize = False, .TextAlign = ContentAlignment.MiddleLeft}
                Controls.Add(mlbl(i))
            Next
            With mlbl(0)
                ' Only the title gets the larger bold font, built from the panel's own font
                ' family.
                .Font = New Font(Font.FontFamily, 16, FontStyle.Bold)
                .TextAlign = ContentAlignment.MiddleCenter
            End With
            mlbl(1).TextAlign = ContentAlignment.MiddleRight
            mlbl(2).TextAlign = ContentAlignment.MiddleRight
            ResumeLayout()
            mcntHP_Init()
        End Sub

        Public Sub mcntHP_Init()
            For i As Integer = 0 To 9
                mcntHP_NAME(i) = ""
            Next
            mcntHP_Disp()
        End Sub

        Public Sub mcntHP_Disp()
            For i As Integer = 0 To 9
                mlbl(i).Text = mcntHP_NAME(i)
            Next
            Refresh()
        End Sub

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            ' Top: title, program id / version; bottom (right of the form's own labels): store, terminal, staff.
            Dim w As Integer = Width, h As Integer = Height \ 2
            mlbl(1).SetBounds(w - 160, 6, 150, h \ 2 - 2)
            mlbl(2).SetBounds(w - 160, 6 + h \ 2, 150, h \ 2 - 2)
            mlbl(0).SetBounds(170, 4, w - 340, h)
            Dim x() As Integer = {330, 410, 480, 560, 630, 700, 770}
            ' Labels 3-8 take their widths from the gaps between the x entries, e.g. label 3 is
            ' 410 - 330 - 4 = 76 wide; the staff name (9) stretches from x 770 to 10 short of the
            ' right edge.
            For i As Integer = 3 To 9
                mlbl(i).SetBounds(x(i - 3), h + 8, If(i = 9, w - x(6) - 10, x(i - 2) - x(i - 3) - 4), h - 12)
            Next
        End Sub
    End Class
End Namespace
