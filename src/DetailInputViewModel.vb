' Holds one detail line of an order-entry screen as a bindable object, either started blank or
' filled from a JucyuDetail record. The filling constructor copies the record's fields, picks
' which price fields to use from the tax division, then, by line division, looks up product master
' data through SyohnDao or a department name through BumonDao. Kubn, Jan, TaxKubn, YsyoDenp and
' Urkei raise PropertyChanged only when their value actually changes, while the other properties
' raise nothing, so bound views are not told when those are set.
Option Explicit On
Option Infer Off
Option Strict On

Imports clsQFLA
Imports System.ComponentModel
Imports System.Runtime.CompilerServices

''' <summary>
''' Kosu, TaxKubn, Dkin and Urkei implement ITotalCalculable, so these four are what totalling code
''' sees of a line.
''' </summary>
Public Class DetailInputViewModel
    Implements INotifyPropertyChanged
    Implements ITotalCalculable

    ''' <summary>
    ''' 区分（原簿入力画面）
    ''' </summary>
    ''' <returns></returns>
    Public Property Kubn As Integer
        Get
            Return KubnValue
        End Get
        Set(value As Integer)
            ' The inequality check means reassigning the current value raises nothing; setting
            ' Kubn to 1 when it is already 1 fires no event.
            If KubnValue <> value Then
                KubnValue = value
                NotifyPropertyChanged()
            End If
        End Set
    End Property
    Dim KubnValue As Integer

    Public Property Jan As Long
        Get
            Return JanValue
        End Get
        Set(value As Long)
            If JanValue <> value Then
                JanValue = value
                NotifyPropertyChanged()
            End If
        End Set
    End Property
    Dim JanValue As Long
    Public Property SyohnNm As String
    Public Property Kosu As Decimal Implements ITotalCalculable.Kosu
    Public Property Kakeritu As Decimal
    Public Property Urkin As Decimal
    Public Property Tyokuso As Integer
    Public Property Hacyu As Integer
    Public Property NokiDate As Integer
    Public Property TyokusoSitei As Integer

    Public Property TaxKubn As Integer Implements ITotalCalculable.TaxKubn
        Get
            Return TaxKubnValue
        End Get
        Set(value As Integer)
            If TaxKubnValue <> value Then
                TaxKubnValue = value
                NotifyPropertyChanged()
            End If
        End Set
    End Property
    Dim TaxKubnValue As Integer

    Public Property YsyoDenp As Integer
        Get
            Return YsyoDenpValue
        End Get
        Set(value As Integer)
            If YsyoDenpValue <> value Then
                YsyoDenpValue = value
                ' Passes the name as a literal, unlike the other setters, which let
                ' CallerMemberName supply it, so this string must follow any rename of the
                ' property.
                NotifyPropertyChanged("YsyoDenp")
            End If
        End Set
    End Property
    Dim YsyoDenpValue As Integer

    Public Property Bumon As Integer
    Public Property Hinban As String
    Public Property Color As String
    Public Property SSize As String
    Public Property ZKosu As Decimal
    Public Property Irisuu As Decimal
    Public Property Box As Decimal
    Public Property Tani As Integer
    Public Property TaniName As String
    Public Property Teika As Decimal
    Public Property StdUkin As Decimal
    Public Property Dkin As Decimal Implements ITotalCalculable.Dkin

    Public Property Urkei As Decimal Implements ITotalCalculable.Urkei
        Get
            Return UrkeiValue
        End Get
        Set(value As Decimal)
            If UrkeiValue <> value Then
                UrkeiValue = value
                NotifyPropertyChanged()
            End If
        End Set
    End Property
    Dim UrkeiValue As Decimal

    Public Property Memo As String
    Public Property Open1 As String

    ''' <summary>
    ''' 商品マスタデータ
    ''' </summary>
    ''' <returns></returns>
    Public stSyohn As clsSYOHN.mclsSYOHN.Data

    ''' <summary>
    ''' 受注データ
    ''' </summary>
    ''' <returns></returns>
    Public Property baseData As clsQFLA.JucyuDetail

    ''' <summary>
    ''' Strings start as String.Empty rather than Nothing, so a blank line shows empty text, and
    ''' numeric properties stay at zero.
    ''' </summary>
    Public Sub New()
        Me.Hinban = String.Empty
        Me.Color = String.Empty
        Me.SSize = String.Empty
        Me.SyohnNm = String.Empty
        Me.TaniName = String.Empty
        Me.Open1 = String.Empty
        Me.Memo = String.Empty
    End Sub

    ''' <summary>
    ''' Setters called here raise PropertyChanged, but no handler can be attached before
    ''' construction ends, so those events reach nobody.
    ''' </summary>
    Public Sub New(m As JucyuDetail, dao As SyohnDao, bumonDao As BumonDao)
        Me.baseData = m
        Me.Kubn = CInt(m.MeisaiKubn)
        Me.Jan = m.lngJAN
        Me.Kosu = m.decKOSU
        Me.Kakeritu = m.decRITU
        Me.Tyokuso = m.intTKUBN
        Me.Hacyu = m.intHKUBN
        Me.NokiDate = m.intNODATE
        Me.TyokusoSitei = m.intTTIME
        Me.TaxKubn = m.intTAXKUBN
        Me.Bumon = m.intBUMON
        Me.Hinban = m.strHINBAN
        Me.Color = m.strCOLONAME
        Me.SSize = m.strSIZENAME
        Me.Irisuu = m.decIRISUU
        Me.Box = m.decHAKOSUU
        Me.Tani = m.intTANI
        Me.TaniName = m.strTANINM
        Me.Teika = m.decTEIKA
        Me.Open1 = m.strOPEN1
        Me.YsyoDenp = m.intYSYODENP

        ' The S-suffixed tax-inclusive fields are used only for Const_UTAX. Const_NOTAX and
        ' Const_KOUTAXUTI both take the plain fields, and any other division leaves Urkin, Urkei
        ' and Dkin at zero.
        Select Case Me.TaxKubn
            Case Const_NOTAX
                Me.Urkin = m.decURKIN
                Me.Urkei = m.decURKEN
                Me.Dkin = m.decDKIN
            Case Const_UTAX
                Me.Urkin = m.decURKINS
                Me.Urkei = m.decURKES
                Me.Dkin = m.decDKINS
            Case Const_KOUTAXUTI
                Me.Urkin = m.decURKIN
                Me.Urkei = m.decURKEN
                Me.Dkin = m.decDKIN
        End Select

        Select Case Me.Kubn
            Case Const_SYOHN
                ' The lookup is keyed by the record's store and JAN. When nothing is found,
                ' stSyohn, StdUkin, ZKosu and Memo keep their defaults.
                Dim syohn As clsSYOHN.mclsSYOHN.Data? = dao.Find(m.intTENPO, Me.Jan)
                If syohn.HasValue Then
                    Me.stSyohn = syohn.Value
                    ' Follows the same tax rule as the prices above, so StdUkin is read on the
                    ' same basis as Urkin.
                    Select Case Me.TaxKubn
                        Case Const_NOTAX
                            Me.StdUkin = Me.stSyohn.mdecUKIN
                        Case Const_UTAX
                            Me.StdUkin = Me.stSyohn.mdecUKINS
                        Case Const_KOUTAXUTI
                            Me.StdUkin = Me.stSyohn.mdecUKIN
                    End Select
                    Me.ZKosu = syohn.Value.mdecZKOSU
                    Me.Memo = Me.stSyohn.mstrMEMO
                End If
                ' The name comes from the order record, not the master, so it is set even when the
                ' product lookup fails.
                Me.SyohnNm = m.strSNM
            Case Const_MEMO
                Me.SyohnNm = m.strMEMO1
            Case Const_BUMON1, Const_BUMON2
                ' Department lines take their display name from the department master, and SyohnNm
                ' stays unset if none is found.
                Dim bumon As clsBUMON.mclsBUMON.Data? = bumonDao.Find(Me.Bumon)
                If bumon.HasValue Then
                    Me.SyohnNm = bumon.Value.mstrNM
                End If
        End Select
    End Sub

    Public Event PropertyChanged(sender As Object, e As PropertyChangedEventArgs) Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' CallerMemberName fills in the calling property's name, so setters can call this with no
    ''' argument.
    ''' </summary>
    Private Sub NotifyPropertyChanged(<CallerMemberName> Optional propertyName As String = Nothing)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End Sub
End Class
