' 会社ライブラリ clsQFLA（受注系業務ライブラリ）の代替: 区分の列挙と定数。
Imports System.ComponentModel
Imports System.Runtime.CompilerServices

Namespace clsQFLA

    ''' <summary>明細区分（明細行の種類）。</summary>
    Public Enum MeisaiKubn As Integer
        None = 0
        <Description("1:商品")> 通 = 1
        <Description("4:値引")> 値引 = 4
        <Description("5:運賃")> 運賃 = 5
        <Description("9:摘要")> メモ = 9
        ' 返品・割振ヘッダーはこのプログラムでは入力しない区分。None の別名にしておき、
        ' 区分ヒントと [Enum].IsDefined には出ないようにする。
        返品 = 0
        割振ヘッダー = 0
    End Enum

    ''' <summary>直送区分</summary>
    Public Enum TKubn As Integer
        <Description("通常")> 通常 = 0
        <Description("直送")> 直送 = 1
    End Enum

    ''' <summary>発注区分</summary>
    Public Enum HKubn As Integer
        <Description("無")> 無 = 0
        <Description("有")> 有 = 1
    End Enum

    ''' <summary>消費税区分（Const_NOTAX / Const_UTAX / Const_KOUTAXUTI と同じ値）</summary>
    Public Enum TaxKubn As Integer
        <Description("外税")> 外税 = 0
        <Description("内税")> 内税 = 1
        <Description("非課税")> 非課税 = 2
    End Enum

    ''' <summary>代引区分</summary>
    Public Enum DIKubn As Integer
        <Description("なし")> なし = 0
        <Description("代引")> 代引 = 1
    End Enum

    ''' <summary>配送区分</summary>
    Public Enum HSKubn As Integer
        <Description("通常")> 通常 = 0
        <Description("宅配")> 宅配 = 1
        <Description("店頭渡し")> 店頭渡し = 2
    End Enum

    Public Module Constants
        ' 消費税区分
        Public Const Const_NOTAX As Integer = 0      ' 外税
        Public Const Const_UTAX As Integer = 1       ' 内税
        Public Const Const_KOUTAXUTI As Integer = 2  ' 非課税
        ' 明細区分
        Public Const Const_SYOHN As Integer = 1      ' 商品
        Public Const Const_MEMO As Integer = 9       ' 摘要
        Public Const Const_BUMON1 As Integer = 4     ' 値引（部門）
        Public Const Const_BUMON2 As Integer = 5     ' 運賃（部門）
    End Module

End Namespace

Namespace clsQFLA.Extensions

    ''' <summary>区分の列挙の一覧・コード・名称（DescriptionAttribute）。</summary>
    Public Module KubnExtension

        ''' <summary>列挙 T の値（重複する別名は 1 つ）を値の順に返す。</summary>
        Public Function EnumValues(Of T)() As IEnumerable(Of T)
            Return [Enum].GetValues(GetType(T)).Cast(Of T)().Distinct()
        End Function

        ''' <summary>値の Description（無ければ名前）。</summary>
        Private Function Describe(value As [Enum]) As String
            Dim field = value.GetType().GetField(value.ToString())
            Dim attr = If(field Is Nothing, Nothing, CType(Attribute.GetCustomAttribute(field, GetType(DescriptionAttribute)), DescriptionAttribute))
            Return If(attr Is Nothing, value.ToString(), attr.Description)
        End Function

        <Extension> Public Function GetDescription(value As MeisaiKubn) As String
            Return Describe(value)
        End Function

        <Extension> Public Function Cd(value As TKubn) As Integer
            Return value
        End Function
        <Extension> Public Function Cd(value As HKubn) As Integer
            Return value
        End Function
        <Extension> Public Function Cd(value As TaxKubn) As Integer
            Return value
        End Function
        <Extension> Public Function Cd(value As DIKubn) As Integer
            Return value
        End Function
        <Extension> Public Function Cd(value As HSKubn) As Integer
            Return value
        End Function

        <Extension> Public Function Name(value As TKubn) As String
            Return Describe(value)
        End Function
        <Extension> Public Function Name(value As HKubn) As String
            Return Describe(value)
        End Function
        <Extension> Public Function Name(value As TaxKubn) As String
            Return Describe(value)
        End Function

        <Extension> Public Function Abbr(value As DIKubn) As String
            Return Describe(value)
        End Function
        <Extension> Public Function Abbr(value As HSKubn) As String
            Return Describe(value)
        End Function
    End Module

End Namespace
