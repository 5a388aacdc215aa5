Namespace cntFkeyPanel
    ''' <summary>
    ''' Function-key panel: a message line, a progress bar and 12 keys showing F1-F12 (set 1)
    ''' or keys 13-24 (set 2, while Shift is held). Arrays are indexed by key number 1-24.
    ''' </summary>
    Public Class cntFkeyPanel
        Inherits UserControl

        Public Event cntFkey_Down(ByVal e As Integer)
        Public Event cntFkey_Mouse(ByVal e As Boolean, ByVal intI As Integer)

        Public mcntFPintF_FUNC(24) As Boolean
        Public mcntFPstrL_NAME(24) As String
        Public mcntFPstrB_NAME(24) As String
        Public mcntFPcolBColor(24) As Color
        Public mcntFPcolFColor(24) As Color
        Public mcntFPstrMsg As String = ""
        ''' <summary>(0) scale, (1) value; a scale of 0 hides the bar.</summary>
        Public mcntFPintPbar(1) As Integer

        Private ReadOnly mlblMsg As New Label With {.BorderStyle = BorderStyle.Fixed3D, .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.White}
        Private ReadOnly mpbr As New ProgressBar With {.Visible = False}
        Private ReadOnly mbtnKey(11) As KeyButton
        Private mintBase As Integer = 0           ' 0: keys 1-12 shown, 12: keys 13-24

        ''' <summary>A key that takes the focus only through cntsubFP_Focus, not when clicked.</summary>
        Private Class KeyButton
            Inherits Button
            Public Sub New()
                SetStyle(ControlStyles.Selectable, False)
            End Sub
            Public Sub FocusKey()
                SetStyle(ControlStyles.Selectable, True)
                If Not Focus() Then SetStyle(ControlStyles.Selectable, False)
            End Sub
            Protected Overrides Sub OnLostFocus(e As EventArgs)
                SetStyle(ControlStyles.Selectable, False)
                MyBase.OnLostFocus(e)
            End Sub
        End Class

        Public Sub New()
            SuspendLayout()
            Controls.Add(mlblMsg)
            Controls.Add(mpbr)
            For i As Integer = 0 To 11
                mbtnKey(i) = New KeyButton With {.Tag = i, .UseVisualStyleBackColor = False}
                AddHandler mbtnKey(i).Click, AddressOf Key_Click
                Controls.Add(mbtnKey(i))
            Next
            ResumeLayout()
            mcntFP_Init()
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            ' Focus() on the panel makes it the form's active control, so the box left is validated.
            If Parent IsNot Nothing Then Parent.GetContainerControl().ActivateControl(Me)
            MyBase.OnGotFocus(e)
        End Sub

        Public Sub mcntFP_Init()
            For i As Integer = 0 To 24
                mcntFPintF_FUNC(i) = False
                mcntFPstrL_NAME(i) = ""
                mcntFPstrB_NAME(i) = ""
                mcntFPcolBColor(i) = SystemColors.Control
                mcntFPcolFColor(i) = SystemColors.ControlText
            Next
            mcntFPstrMsg = ""
            mcntFPintPbar(0) = 0 : mcntFPintPbar(1) = 0
            cntsubFP_Disp(1) : cntsubFP_Disp(5) : cntsubFP_Disp(6)
        End Sub

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            ' Message line and bar on top, 12 keys below in three groups of four.
            Dim h As Integer = (Height - 6) \ 2, gap As Integer = 8
            Dim w As Integer = (Width - 4 - gap * 2) \ 12
            mlblMsg.SetBounds(2, 2, Width * 2 \ 3, h - 2)
            mpbr.SetBounds(mlblMsg.Right + 4, 2, Width - mlblMsg.Right - 6, h - 2)
            For i As Integer = 0 To 11
                mbtnKey(i).SetBounds(2 + i * w + (i \ 4) * gap, h + 2, w - 2, Height - h - 4)
            Next
        End Sub

        ''' <summary>1: keys 1-12, 2: keys 13-24, 5: message line, 6: progress bar.</summary>
        Public Sub cntsubFP_Disp(ByVal intMode As Integer)
            Select Case intMode
                Case 1, 2
                    mintBase = (intMode - 1) * 12
                    For i As Integer = 0 To 11
                        Dim n As Integer = mintBase + i + 1
                        With mbtnKey(i)
                            .Text = mcntFPstrL_NAME(n) & vbCrLf & mcntFPstrB_NAME(n)
                            .BackColor = mcntFPcolBColor(n)
                            .ForeColor = mcntFPcolFColor(n)
                            .Enabled = mcntFPintF_FUNC(n)
                        End With
                    Next
                Case 5
                    mlblMsg.Text = mcntFPstrMsg
                    mlblMsg.Refresh()
                Case 6
                    If mcntFPintPbar(0) > 0 Then
                        mpbr.Maximum = mcntFPintPbar(0)
                        mpbr.Value = Math.Max(0, Math.Min(mcntFPintPbar(1), mcntFPintPbar(0)))
                    End If
                    mpbr.Visible = mcntFPintPbar(0) > 0
                    mpbr.Refresh()
            End Select
        End Sub

        ''' <summary>Focuses key n (1-24) on the key row.</summary>
        Public Sub cntsubFP_Focus(ByVal intI As Integer)
            mbtnKey((intI - 1) Mod 12).FocusKey()
        End Sub

        ''' <summary>Key n pressed on the keyboard: F1-F12 mean keys 13-24 while the second set is shown.</summary>
        Public Sub cntFkey_Down_Chk(ByVal intI As Integer)
            If intI <= 12 Then intI += mintBase
            If intI >= 1 AndAlso intI <= 24 AndAlso mcntFPintF_FUNC(intI) Then RaiseEvent cntFkey_Down(intI)
        End Sub

        Private Sub Key_Click(sender As Object, e As EventArgs)
            Dim n As Integer = mintBase + CInt(CType(sender, Control).Tag) + 1
            If Not mcntFPintF_FUNC(n) Then Exit Sub
            RaiseEvent cntFkey_Mouse(True, n)
            RaiseEvent cntFkey_Down(n)
            RaiseEvent cntFkey_Mouse(False, n)
        End Sub
    End Class
End Namespace
