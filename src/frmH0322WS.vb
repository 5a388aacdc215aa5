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

    Friend WithEvents lblTzansuu As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label

    '----- 2006/03/13 add ---
    Private Const C_FILE_MyXML As String = "\INI\H0322WS_仕入入力.xml"
    ''' <summary>
    ''' This array and mctrlKey below start as Nothing. They must be sized or assigned before any
    ''' element is read, or indexing throws a NullReferenceException.
    ''' </summary>
    Private mblnFkeyUse() As Boolean
    Private mblnChk_Cancel As Boolean
    Private mblnERR_On As Boolean
    Private mblnFlgUpKey As Boolean
    Private mctrlKey() As Control

    ''' <summary>
    ''' XMLの画面定義クラス
    ''' </summary>
    ''' <remarks></remarks>
    Private mXml画面定義 As XmlData

    ''' <summary>修正時、既に保存されている総合計額を格納する。</summary>
    Private mint総合計額 As Integer
    ''' <summary>ダブルクリック、ダブルアクション防止用</summary>
    Private mblnDoubleAction As Boolean
    ''' <summary>
    ''' 初期表示時のコネクション
    ''' </summary>
    Private mIniCnnState As ConnectionState

    Private mblnModeASP As Boolean

    Private mstrNextFocus As String

    ''' <summary>
    ''' Starts as False until an error is recorded, so the grid is treated as error-free on first
    ''' display.
    ''' </summary>
    Private mblnFlgMrsNG As Boolean                 ''#2874 mrsのエラー状態を判定するフラグ

    ''' <summary>
    ''' Kept as Decimal rather than Integer like the saved grand total, so the value is held without
    ''' conversion to a whole number.
    ''' </summary>
    Private mdecOldTax As Decimal                   '#3253 ''修正前の消費税を退避する。

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only an explicit Dispose call passes disposing as True. On the finalizer path the
        ' managed components are left alone. components stays Nothing when the designer created no
        ' component that needs disposal, so the check avoids a NullReferenceException.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Always called, even when disposing is False, so the base Form still releases its own
        ' handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

End Class
