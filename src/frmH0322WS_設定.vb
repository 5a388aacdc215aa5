Option Strict Off
Option Explicit On

''' <summary>画面項目の設定 (gudt項目 2〜12)。保存で Yes、戻るで No を返して閉じる</summary>
Public Class frmH0322WS_設定

    ''' <summary>
    ''' Rows are loaded for entries 2 through C_MAX_項目, with the columns in a fixed order. The save
    ''' handler reads the values back by the same column positions, so any change to this order must
    ''' also be made there.
    ''' </summary>
    Private Sub frmH0322WS_設定_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dgv項目.Rows.Clear()
        For i As Integer = 2 To C_MAX_項目
            With gudt項目(i)
                dgv項目.Rows.Add(i, .strName, .intLevel, .intInit, .intIndex, .intTabStop, .intFocus,
                                 .strNewSet, .strMemo1, .strMemo2)
            End With
        Next
    End Sub

    Private Sub btn保存_Click(sender As Object, e As EventArgs) Handles btn保存.Click
        ' EndEdit commits the cell that is still being edited; without it, the last value typed
        ' could be left out of the save.
        dgv項目.EndEdit()
        For Each row As DataGridViewRow In dgv項目.Rows
            ' Column 0 holds the entry number written at load, so each row goes back to its own
            ' gudt項目 entry. Blank or non-numeric numeric cells become 0 through fncCheck_CInt.
            With gudt項目(CInt(row.Cells(0).Value))
                .strName = Convert.ToString(row.Cells(1).Value)
                .intLevel = fncCheck_CInt(row.Cells(2).Value)
                .intInit = fncCheck_CInt(row.Cells(3).Value)
                .intIndex = fncCheck_CInt(row.Cells(4).Value)
                .intTabStop = fncCheck_CInt(row.Cells(5).Value)
                .intFocus = fncCheck_CInt(row.Cells(6).Value)
                .strNewSet = Convert.ToString(row.Cells(7).Value).Trim
                .strMemo1 = Convert.ToString(row.Cells(8).Value)
                .strMemo2 = Convert.ToString(row.Cells(9).Value)
            End With
        Next
        Me.DialogResult = DialogResult.Yes
    End Sub

    Private Sub btn戻る_Click(sender As Object, e As EventArgs) Handles btn戻る.Click
        Me.DialogResult = DialogResult.No
    End Sub

End Class
