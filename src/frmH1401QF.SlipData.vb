' Turns the order-entry grid rows and header fields into an order slip for the order service, and
' loads an existing slip back into the form for change or delete. ToJyucyuServiceData copies
' header and line values into each detail and computes signed line amounts. ResetURKEI then
' spreads the slip-level tax over the lines so that the rounded line shares add up to the slip
' tax. fncGet_1伝票 checks a stored slip, then fills the header through SetHeaderInfo and the grid
' rows. The rest opens the search dialogs and limits keys typed into numeric grid cells.
Option Explicit On

Imports System.ComponentModel
Imports GrapeCity.Win.MultiRow

Partial Public Class frmH1401QF
    Inherits System.Windows.Forms.Form

	Public Structure XmlData
		Dim Xml名称 As String
		Dim XmlMyPrinter As String
		Dim Xml区分 As String
		Dim Xml店舗 As String
		Dim Xml顧客 As String
		Dim Xml納入先 As String
		Dim Xml依頼主 As String
		Dim Xml顧客参照 As String
		Dim Xml納入先依頼主変更 As String
		Dim Xml担当者 As String
		Dim Xml受注担当者 As String
		Dim Xml客先担当者 As String
		Dim Xml受注日付 As String
		Dim Xml代引区分 As String
		Dim Xml配送区分 As String
		Dim Xml伝票番号 As String
		Dim Xml受注連番 As String
		Dim Xml摘要 As String
	End Structure

	''' <summary>
	''' Each detail starts from the row's baseData when it has one, so fields not set below keep the
	''' values loaded with that row. ResetURKEI must run after every line has its amounts.
	''' </summary>
	Private Function ToJyucyuServiceData() As clsQFLA.JucyuDenp
		Dim taxCalculator As New clsQFLA.TaxCalculator(gobjCommDB, gint端数処理, SDate)
		' The totals are taken over all of ValidData before the loop, so every line gets the same
		' slip subtotal and tax in decKEI and decZEI.
		Dim totalCalculator As New clsQFLA.TotalCalculator(ValidData, taxCalculator)
		Dim result As New List(Of clsQFLA.JucyuDetail)
		Dim tmpJucyuDetail As clsQFLA.JucyuDetail
		For Each inputRow As DetailInputViewModel In ValidData
			tmpJucyuDetail = inputRow.baseData
			If inputRow.baseData Is Nothing Then
				tmpJucyuDetail = New clsQFLA.JucyuDetail()
			End If

			With tmpJucyuDetail

				'ヘッダーの内容を転写
				.intKAISYA = gintIni会社
				.intS_DATE = SDate
				.intTENPO = Tenpo
				.intSEQ = SeqNo
				.intKUBN = Kubn
				.MeisaiKubn = CType(inputRow.Kubn, clsQFLA.MeisaiKubn)
				.lngKYAKU = Kyaku
				.lngCCD = Kyaku
				.intDDATE = SDate
				.lngDENP = Denp
				.lngTANTO = Tanto
				.lngJYTANTO = ReceiveTanto
				.decKEI = totalCalculator.SubtotalAmount
				.decZEI = totalCalculator.ExcludingTax
				.intDIKUBN = DaibikiKubn
				.intHSKUBN = HaisoKubn
				.strKTANTO = KyakuTanto
				.lngNH_KYAKU = NohinKyaku
				If Not _NohinKyakuData Is Nothing Then
					.strNH_NM = _NohinKyakuData.Name
					.strNH_TEL = _NohinKyakuData.Tel
					.strNH_ZIPCD = _NohinKyakuData.ZipCd
					.strNH_ADDR1 = _NohinKyakuData.Addr1
					.strNH_ADDR2 = _NohinKyakuData.Addr2
					.strNH_ADDR3 = _NohinKyakuData.Addr3
				End If
				.lngIR_KYAKU = IraiKyaku
				If Not _IraiKyakuData Is Nothing Then
					.strIR_NM = _IraiKyakuData.Name
					.strIR_TEL = _IraiKyakuData.Tel
					.strIR_ZIPCD = _IraiKyakuData.ZipCd
					.strIR_ADDR1 = _IraiKyakuData.Addr1
					.strIR_ADDR2 = _IraiKyakuData.Addr2
					.strIR_ADDR3 = _IraiKyakuData.Addr3
				End If
				.strMEMO4 = TotalMemo

				'ヘッダーのないデータは初期値を転写
				.intBGYO = 0

				'明細の内容を転写
				.lngJAN = inputRow.Jan
				.decKOSU = inputRow.Kosu
				.decRITU = inputRow.Kakeritu
				.intTKUBN = inputRow.Tyokuso
				.intHKUBN = inputRow.Hacyu
				.intNODATE = inputRow.NokiDate
				.intTTIME = inputRow.TyokusoSitei
				.intTAXKUBN = inputRow.TaxKubn
				.intBUMON = inputRow.Bumon
				.strHINBAN = inputRow.Hinban

				'各種 明細内容転写
				.strCOLONAME = inputRow.Color
				.strSIZENAME = inputRow.SSize
				.decIRISUU = inputRow.Irisuu
				.decHAKOSUU = inputRow.Box
				.intTANI = inputRow.Tani
				.strTANINM = inputRow.TaniName
				.decTEIKA = inputRow.Teika
				.strOPEN1 = inputRow.Open1

				' Only normal product lines take cost, price and classification values from the
				' product master; memo lines keep their text in strMEMO1 instead of a product
				' name.
				Select Case .MeisaiKubn
					Case clsQFLA.MeisaiKubn.通
						.strSNM = inputRow.SyohnNm
						.intMKUBN = inputRow.stSyohn.mintSETKUB
						.intSIIRE = inputRow.stSyohn.mintSIIRE
						.intMAKER = inputRow.stSyohn.mintMAKER
						.intITAK = inputRow.stSyohn.mintITAK
						.intKISETU = inputRow.stSyohn.mintKISETU
						.decDKIN = inputRow.stSyohn.mdecDKIN
						.decDKINS = inputRow.stSyohn.mdecDKINS
						.decUKIN = inputRow.stSyohn.mdecUKIN
						.decUKINS = inputRow.stSyohn.mdecUKINS
					Case clsQFLA.MeisaiKubn.メモ
						.strMEMO1 = inputRow.SyohnNm
				End Select

				'単価転写
				Select Case .intTAXKUBN
					Case clsQFLA.Const_NOTAX
						.decURKIN = inputRow.Urkin
						'単価主従マスタから取得した時マスター値をそのまま使用する
						If inputRow.Kubn = clsQFLA.MeisaiKubn.通 AndAlso inputRow.Urkin = inputRow.stSyohn.mdecUKIN Then
							.decURKINS = inputRow.stSyohn.mdecUKINS
						Else
							.decURKINS = taxCalculator.GetPriceWithTax(.decURKIN, .intBUMON)
						End If
					Case clsQFLA.Const_UTAX
						.decURKINS = inputRow.Urkin
						'単価主従マスタから取得した時マスター値をそのまま使用する
						If inputRow.Kubn = clsQFLA.MeisaiKubn.通 AndAlso inputRow.Urkin = inputRow.stSyohn.mdecUKINS Then
							.decURKIN = inputRow.stSyohn.mdecUKIN
						Else
							.decURKIN = taxCalculator.GetPriceWithoutTax(.decURKINS, .intBUMON)
						End If
					' For this tax kind, net and gross prices are both the entered price.
					Case clsQFLA.Const_KOUTAXUTI
						.decURKIN = inputRow.Urkin
						.decURKINS = inputRow.Urkin
				End Select

				' Discount lines use -1 as the multiplier whatever their quantity, so a 500 discount
				' line totals -500, as on the screen. Return lines multiply by the negated quantity,
				' other lines by the quantity.
				Dim plusMinusSign As Decimal
				Select Case .MeisaiKubn
					Case clsQFLA.MeisaiKubn.値引
						plusMinusSign = -1
					Case clsQFLA.MeisaiKubn.返品
						plusMinusSign = -.decKOSU
					Case clsQFLA.MeisaiKubn.割振ヘッダー
						plusMinusSign = .decKOSU
					Case Else
						plusMinusSign = .decKOSU
				End Select

				''単価計算
				.decDKEI = .decDKIN * plusMinusSign
				.decDKEIS = .decDKINS * plusMinusSign
				.decUKEI = .decUKIN * plusMinusSign
				.decUKEIS = .decUKINS * plusMinusSign
				.decURKEN = .decURKIN * plusMinusSign
				.decURKES = .decURKINS * plusMinusSign

				'納品金額と受注金額は同じ
				.decUKIN = .decURKIN
				.decUKINS = .decURKINS
				.decUKEI = .decURKEN
				.decUKEIS = .decURKES

				'システム日付
				.intUTIME = CInt(Now().ToString("HHmmss"))

				.intYSYODENP = inputRow.YsyoDenp
			End With

			result.Add(tmpJucyuDetail)

		Next
		' Rounding of each line's tax share is corrected here, after all lines exist, because the
		' correction needs the whole slip.
		ResetURKEI(totalCalculator, result)

		Return New clsQFLA.JucyuDenp(SDate, Tenpo, SeqNo, New clsQFLA.JucyuDetailList(result))
	End Function
	''' <summary>
	''' Only normal, return and allocation-header lines take a tax share. Discount and memo lines
	''' keep the amounts computed earlier. UTAX lines get a new net amount and NOTAX lines a new
	''' gross amount. Other tax kinds are not touched here.
	''' </summary>
	Private Sub ResetURKEI(calculator As clsQFLA.TotalCalculator, meisai As List(Of clsQFLA.JucyuDetail))
		If calculator.IncludedAmount <> 0 Then
			'納品・受注合計が消費税済でないと端数差が出る可能性がある
			Dim sumIncludingTax As Decimal = 0
			Dim taxedDetails As List(Of clsQFLA.JucyuDetail) = New List(Of clsQFLA.JucyuDetail)()
			For Each mei As clsQFLA.JucyuDetail In meisai
				Select Case mei.MeisaiKubn
                    ' A line's share is its gross amount times the slip's included tax over the
                    ' slip's included amount. For example, three lines of 100 with 10 tax over 300
                    ' each get 3.33, which rounds to 3, leaving 97 net.
                    Case clsQFLA.MeisaiKubn.通, clsQFLA.MeisaiKubn.返品, clsQFLA.MeisaiKubn.割振ヘッダー
                        '内消費税
                        If mei.intTAXKUBN = clsQFLA.Const_UTAX Then
                            '納品額消費税
                            Dim dec按分税額 As Decimal = mei.decURKES * calculator.IncludingTax / calculator.IncludedAmount
                            dec按分税額 = System.Math.Round(dec按分税額, MidpointRounding.AwayFromZero)
                            mei.decURKEN = mei.decURKES - dec按分税額
                            sumIncludingTax += dec按分税額
                            taxedDetails.Add(mei)
                        End If
                End Select
			Next
			' The largest net amounts come first, so they absorb the leftover units.
			taxedDetails = taxedDetails.OrderByDescending(Function(a) a.decURKEN).ToList()

			' In the three-line example, 10 - 9 leaves 1. The first line in the sorted order goes
			' from 97 to 96, and its share of tax becomes 4.
			Dim sabun As Integer = calculator.IncludingTax - sumIncludingTax
			' Passes over the lines repeatedly, by descending amount, moving 1 per line per pass
			' until the rounded shares add up to the slip tax, or at once when no line takes a share.
			Do While (sabun <> 0 AndAlso taxedDetails.Count > 0)
				For Each meisaiData As clsQFLA.JucyuDetail In taxedDetails
					If sabun > 0 Then
						' A positive difference means too little tax was assigned, so the net
						' amount drops and the gross amount stays fixed.
						meisaiData.decURKEN -= 1
						sabun -= 1
					Else
						meisaiData.decURKEN += 1
						sabun += 1
					End If
					If sabun = 0 Then
						Exit Do
                    End If
                Next
			Loop
		End If

		' This mirrors the block above for tax-excluded lines. The share is based on the net
		' amount, and the gross amount is set to net plus share.
		If calculator.ExcludedAmount <> 0 Then
			'納品・受注合計が消費税済でないと端数差が出る可能性がある
			Dim sumExcludingTax As Decimal = 0
			Dim taxedDetails As List(Of clsQFLA.JucyuDetail) = New List(Of clsQFLA.JucyuDetail)()
			For Each mei As clsQFLA.JucyuDetail In meisai
				Select Case mei.MeisaiKubn
					Case clsQFLA.MeisaiKubn.通, clsQFLA.MeisaiKubn.返品, clsQFLA.MeisaiKubn.割振ヘッダー
						If mei.intTAXKUBN = clsQFLA.Const_NOTAX Then
							'受注額消費税
							Dim dec按分税額 As Decimal = mei.decURKEN * calculator.ExcludingTax / calculator.ExcludedAmount
							dec按分税額 = System.Math.Round(dec按分税額, MidpointRounding.AwayFromZero)
							mei.decURKES = mei.decURKEN + dec按分税額
							sumExcludingTax += dec按分税額
							taxedDetails.Add(mei)
                        End If
                End Select
			Next
			taxedDetails = taxedDetails.OrderByDescending(Function(a) a.decURKES).ToList()

			Dim sabun As Integer = calculator.ExcludingTax - sumExcludingTax
			Do While (sabun <> 0 AndAlso taxedDetails.Count > 0)
				For Each meisaiData As clsQFLA.JucyuDetail In taxedDetails
					If sabun > 0 Then
						' Here the net amount stays fixed, so a positive difference raises the
						' gross amount.
						meisaiData.decURKES += 1
						sabun -= 1
					Else
						meisaiData.decURKES -= 1
						sabun += 1
					End If
					If sabun = 0 Then
						Exit Do
					End If
				Next
			Loop
		End If
	End Sub

	''' <summary>
	''' Loads the slip keyed by SDate, Tenpo and SeqNo. It refuses an empty slip or one already
	''' turned into sales, and asks before editing one with fixed orders. Each refusal clears the
	''' sequence label and returns False. On success the header properties are filled first, then
	''' one grid row is added per stored line.
	''' </summary>
	Private Function fncGet_1伝票() As Boolean
		Dim strMsg As String = ""

		Dim jucyuService As New clsQFLA.JucyuService(gobjCommDB)
		Dim jucyuData As clsQFLA.JucyuDenp = jucyuService.GetData(SDate, Tenpo, SeqNo)

		If jucyuData.Count = 0 Then
			strMsg = "この受注伝票の明細行はありません。"
			MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
			lbl受注連番CD.Text = String.Empty
			Return False
		End If

		If jucyuData.SalesDenpNo > 0 Then
			strMsg = "この受注伝票には既に売上済のデータがあります。" + vbNewLine +
							   "    　　　　処理を中止します。"
			MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
			lbl受注連番CD.Text = String.Empty
			Return False
		End If

		' Choosing OK goes on loading. The order data itself is not touched here.
		If jucyuData.hasFixedOrder() Then
			strMsg = "この受注伝票には既に発注確定済のデータがあります。" + vbNewLine +
								"変更しますか。(発注データは再作成されます。)"

			Dim msgResult As DialogResult = MessageBox.Show(strMsg, "確認", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)

			If msgResult = DialogResult.Cancel Then
				lbl受注連番CD.Text = String.Empty
				Return False
			End If
		End If

		SetHeaderInfo(jucyuData)

		Dim syohnDao As New clsQFLA.SyohnDao(gobjCommDB, gintSyohnTenpoLock)
		Dim bumonDao As New clsQFLA.BumonDao(gobjCommDB)
		For Each jucyuDetailData As clsQFLA.JucyuDetail In jucyuData.Details
			Dim row As New DetailInputViewModel(jucyuDetailData, syohnDao, bumonDao)

			' For a reservation-linked line, the stock figure adds back this line's own quantity.
			' With 10 reserved, 4 currently reserved and 3 on the line, ZKosu = 10 - 4 + 3 = 9.
			' Without a reservation record, the result is -4 + 3 = -1.
			If row.YsyoDenp > 0 Then
				'予約数が中に含まれているため、「実在庫数量」を計算してから、「在庫数量」を東計算
				Dim yoyakuData As clsYSYO.mclsYSYO.DataM? = New clsQFLA.YsyoDao(gobjCommDB).Find(row.YsyoDenp)
				Dim curYoyakuKosu As Decimal = New clsQFLA.JytzmDao(gobjCommDB).GetYoyakuKosu(row.YsyoDenp)

				If yoyakuData.HasValue Then
					row.ZKosu = yoyakuData.Value.mdecKOSU - curYoyakuKosu + row.Kosu
				Else
					row.ZKosu = -1 * curYoyakuKosu + row.Kosu
				End If

			End If

			_InputData.Add(row)

		Next

		' A blank row is appended so the user can enter further lines.
		_InputData.AddNew()

		Return True

	End Function

	''' <summary>
	''' Name, phone and address go only into delivery and requester objects that already exist. When
	''' either object is Nothing, its fields and label stay as they were.
	''' </summary>
	Private Sub SetHeaderInfo(denpData As clsQFLA.JucyuDenp)
		Kubn = denpData.Kubn
		Tenpo = denpData.Tenpo
		Kyaku = denpData.Kyaku
		NohinKyaku = denpData.NohinKyaku
		If not _NohinKyakuData Is Nothing then
			_NohinKyakuData.Name = denpData.NohinName
			_NohinKyakuData.Tel = denpData.NohinTel
			_NohinKyakuData.ZipCd = denpData.NohinZipCd
			_NohinKyakuData.Addr1 = denpData.NohinAddr1
			_NohinKyakuData.Addr2 = denpData.NohinAddr2
			_NohinKyakuData.Addr3 = denpData.NohinAddr3
			lbl納入先NM.Text = _NohinKyakuData.Name
		End If
		IraiKyaku = denpData.IraiKyaku
		If not _IraiKyakuData Is Nothing then
			_IraiKyakuData.Name = denpData.IraiName
			_IraiKyakuData.Tel = denpData.IraiTel
			_IraiKyakuData.ZipCd = denpData.IraiZipCd
			_IraiKyakuData.Addr1 = denpData.IraiAddr1
			_IraiKyakuData.Addr2 = denpData.IraiAddr2
			_IraiKyakuData.Addr3 = denpData.IraiAddr3
			lbl依頼主NM.Text = _IraiKyakuData.Name
		End If
		Tanto = denpData.Tanto
		ReceiveTanto = denpData.ReceiveTanto
		KyakuTanto = denpData.KTanto
		SDate = denpData.SDate
		DaibikiKubn = denpData.DIKubn
		HaisoKubn = denpData.HSKubn
		Denp = denpData.Denp
		SeqNo = denpData.SeqNo
		TotalMemo = denpData.Memo
	End Sub

	''' <summary>
	''' The slip-identifying controls are disabled, so the loaded slip's keys cannot change while it
	''' is being edited or deleted.
	''' </summary>
	Private Sub sub表示_1伝票()
		'NOTE Fキーの入力規制(Fキーパネルの単位ごとに無効にするもの)
		Call sub処理区分Fkey設定(genmMode)

		With Me
			.cboKUBUN.Enabled = False
			.txtTenpo.Enabled = False
			.cboTenpo.Enabled = False
			.txt顧客.Enabled = False
			.txtS_Date.Enabled = False
			.txtDenp.Enabled = False
		End With

		If genmMode = 処理Mode.変更 Then
			DetailInputView.Focus()
		ElseIf genmMode = 処理Mode.削除 Then
			CntFP.mcntFPstrMsg = " F12実行で、この伝票を削除します。"
			CntFP.cntsubFP_Disp(5)
			CntFP.cntsubFP_Focus(12)
		End If

	End Sub

	''' <summary>
	''' The dialog is configured through its In properties and shown modally. Returns True only when
	''' the user picked a slip; then the four keys needed by fncGet_1伝票 are copied back.
	''' </summary>
	Private Function fnc検索_FrmDENP_GET() As Boolean
		Dim blnRet As Boolean = False

		With mobjDENP_Get
			.mcnnMate = gobjCommDB.mcnnMate
			.gintInMode = 1                 '==1:データ存在の伝票のみ検索する
			.gintInDenpNo = 87              '検索対象のDenpNoを設定
			.gintInIKaisya = gintIni会社    'In
			.gintIn区分 = Kubn                 'In
			.gintIn処理日付 = 0
			.gintIn伝票日付 = 0
			.gintIn店舗 = Tenpo                 'In
			.glngIn担当者 = 0                   '担当者
			.gintIn伝票番号 = 0
			.glngIn顧客 = 0                     '顧客
		End With
		mobjDENP_Get.ShowDialog()
		Me.Refresh()

		If mobjDENP_Get.gblnOutFlag = True Then
			With mobjDENP_Get
				Kubn = .gintOut区分
				Tenpo = .gintOut店舗
				SDate = .gintOut処理日付
				SeqNo = .gintOut連番
			End With

			blnRet = True
		End If

		Return blnRet

	End Function

	''' <summary>
	''' A negative intMaster opens the same master as its positive value. The sign only selects what
	''' happens after a pick: -14 also fills the staff field and calls subTANTO_Get. Returns the
	''' picked code, or -1 when nothing is chosen.
	''' </summary>
	Private Function fnc検索ByMasterGet(ByVal intMaster As Integer, Optional lblNM As Label = Nothing) As Long
		Dim lngRet As Long = -1

		With gFrmMs_Get
			' Both conditions are reset first, because gFrmMs_Get is shared between calls and
			' would otherwise keep the previous search's settings.
			.mblnInCond1_Flag = False
			.mstrInCond1_Name = ""
			.mlngInCond1_From = 0
			.mlngInCond1_To = 0

			.mblnInCond2_Flag = False
			.mstrInCond2_Name = ""
			.mlngInCond2_From = 0
			.mlngInCond2_To = 0

			If intMaster < 0 Then
				.mintInMaster = intMaster * -1
			Else
				.mintInMaster = intMaster
			End If
			.mintInKaisya = gintIni会社

			Select Case .mintInMaster

				Case 3
					.mblnInCond1_Flag = True
					.mstrInCond1_Name = "店舗:"
					.mlngInCond1_From = 0
					.mlngInCond1_To = 999
				Case 5
					.mblnInCond1_Flag = True
					.mstrInCond1_Name = "部門:"
					.mlngInCond1_From = 0
					.mlngInCond1_To = 9999
				Case 8
					.mblnInCond1_Flag = True
					.mstrInCond1_Name = "仕入先:"
					.mlngInCond1_From = 0
					.mlngInCond1_To = 999999
				Case 13
					.mblnInCond1_Flag = False
					.mlngInCond1_From = 0
					.mlngInCond1_To = 9999999999
					.mstrInCond1_Name = "客層:"
					.mintInMasterSub = 20

				Case 22
					.mblnInCond1_Flag = True
					.mstrInCond1_Name = "納入先:"
					.mlngInCond1_From = 0
					.mlngInCond1_To = 9999999999999

				Case 222
					.mblnInCond1_Flag = True
					.mstrInCond1_Name = "得意先:"
					.mlngInCond1_From = 0
					.mlngInCond1_To = 9999999999999

			End Select

			' The dialog is resized only when the first condition is shown, so the cases that
			' leave the flag False keep the dialog's current height.
			If .mblnInCond1_Flag = True Then
				.Height = 500
				If .mblnInCond2_Flag = True Then
					.Height = 500 + 25
				End If
			End If

		End With

		' The flag stays True only while the dialog is open.
		mblnChk_Cancel = True

		gFrmMs_Get.ShowDialog()
		mblnChk_Cancel = False

		With gFrmMs_Get
			If .mblnOutFlag = True Then
				' This switch uses the signed value, unlike the one above, so -14 and 14 behave
				' differently here.
				Select Case intMaster
					Case -14
						CntHP.mcntHP_NAME(8) = .mlngOutCD.ToString
						Call subTANTO_Get(True)
					Case 5
						'部門は何もしない
					Case Else
						Call Me.SelectNextControl(Me.ActiveControl, True, True, True, True)    '次のコントロールをフォーカス
				End Select

				lngRet = .mlngOutCD

				If Not lblNM Is Nothing Then
					lblNM.Text = .mstrOutNM.TrimEnd
				End If

			End If
		End With

		Return lngRet

	End Function

	''<summary>
	''顧客検索フォームを表示します
	''</summary>

	Private Function frm顧客検索Show() As Long
		' Using disposes the search form after each call. A cancelled search returns -1 and leaves
		' the focus where it was.
		Using objFrm顧客検索 As New Frm顧客検索.mFrm顧客検索
			objFrm顧客検索.ShowDialog()

			If objFrm顧客検索.blnOutFlag Then
				Call Me.SelectNextControl(Me.ActiveControl, True, True, True, True)    '次のコントロールへ移動する
				Return objFrm顧客検索.lngKYAKU
			End If
		End Using

		Return -1

	End Function



	Private Sub DetailInputView_EditingControlShowing(sender As Object, e As EditingControlShowingEventArgs) Handles DetailInputView.EditingControlShowing
		Dim ctrlTextBox As Control = e.Control
		If ctrlTextBox Is Nothing Then
			Return
		End If

		' Removing the handler before adding it keeps a single subscription when the grid hands
		' back an editing control it has already shown.
		RemoveHandler ctrlTextBox.KeyDown, AddressOf EditingControl_KeyDown
		AddHandler ctrlTextBox.KeyDown, AddressOf EditingControl_KeyDown
		RemoveHandler ctrlTextBox.DoubleClick, AddressOf EditingControl_DoubleClick
		AddHandler ctrlTextBox.DoubleClick, AddressOf EditingControl_DoubleClick

		' KeyPress is hooked only for numeric cells, because its handler casts the sender to
		' NumericUpDownEditingControl.
		If TypeOf DetailInputView.CurrentCell Is NumericUpDownCell Then
			RemoveHandler ctrlTextBox.KeyPress, AddressOf EditingControl_KeyPress
			AddHandler ctrlTextBox.KeyPress, AddressOf EditingControl_KeyPress
		End If
	End Sub

	Private Sub EditingControl_KeyPress(sender As Object, e As KeyPressEventArgs)
		Dim numCtrl As NumericUpDownEditingControl = DirectCast(sender, NumericUpDownEditingControl)
		' Backspace and Enter always pass. A minus sign is swallowed when the control allows no
		' negative values, and a decimal point is swallowed when it has no decimal places. All
		' other keys are left to the control.
		Select Case e.KeyChar
			Case ControlChars.Back, ControlChars.Cr

				Exit Select
			Case "-"c
				If numCtrl.Minimum >= 0 Then
					e.Handled = True
				End If
			Case "."c
				If numCtrl.DecimalPlaces = 0 Then
					e.Handled = True
				End If
		End Select
	End Sub

End Class
