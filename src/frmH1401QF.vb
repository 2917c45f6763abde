' Partial designer-generated form class holding frmH1401QF's disposal logic, input controls and
' private state fields.
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmH1401QF
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only when disposing is True and the designer created one; when
        ' disposing is False it is left untouched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base Form cleanup runs in every case, after the container, whether or not a container
        ' exists.
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txt受注Tanto As NnsTextBox.NnsTextBox
    Friend WithEvents lbl受注TantoNM As System.Windows.Forms.Label
    Friend WithEvents lbl受注TantoCD As System.Windows.Forms.Label
    Friend WithEvents txt摘要 As ComboBoxEx
    Friend WithEvents KubnHint As System.Windows.Forms.Label

    ''' <summary>
    ''' The leading backslash makes this a path fragment rather than a complete path.
    ''' </summary>
    Private Const C_FILE_MyXML As String = "\INI\H1401QF_受注入力.xml"

#Region "Fkey配列"
#End Region

    Private mblnChk_Cancel As Boolean       ' エラーチェック←→エラー解除時にフラグを見て処理を制御
    Private mblnERR_On As Boolean         ' フラグ( OFF:エラーではない  ON:エラー中 )
    ''' <summary>セットアップ画面モード： //True: セットアップ画面押下後  //False:その他画面からの遷移)</summary>
    ''' <remarks></remarks>
    Private mblnFlgUpKey As Boolean

    Private mXml画面定義 As XmlData  ' 画面定義用領域

    ''' <summary>
    ''' 商品情報
    ''' </summary>
    ''' <remarks></remarks>
    Private _InputData As BindingList(Of DetailInputViewModel)
    ''' <summary>
    ''' Held separately from the delivery-destination and requester customer records below.
    ''' </summary>
    Private _KyakuData As KyakuModel
    Private _NohinKyakuData As KyakuModel '納品先の客先情報
    Private _IraiKyakuData As KyakuModel '依頼主の客先情報

    ''' <summary>トラン系マスターが使用中か否か(コントロール用)
    ''' </summary>
    ''' <remarks></remarks>
    Private mblnFlgMrsNG As Boolean

End Class
