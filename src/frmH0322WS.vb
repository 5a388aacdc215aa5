' Partial Windows Forms form class that holds the designer's component container and a private
' error-state flag, and overrides Dispose so that the contained components are released before the
' base form is disposed.
Option Strict Off
Option Explicit On
Imports GrapeCity.Win.MultiRow
Imports GrapeCity.ActiveReports
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmH0322WS
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Private mblnFlgMrsNG As Boolean                 ''#2874 mrsのエラー状態を判定するフラグ

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose call, not during finalization, and
        ' only when the designer actually created the container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is always disposed, including during finalization or when there is no
        ' container.
        MyBase.Dispose(disposing)
    End Sub

End Class
