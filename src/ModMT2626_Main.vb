''' <summary>
''' 部門月間推移グラフの共通定義（グローバル変数・定数・レコード型・共通オブジェクト）
''' </summary>
Public Module ModMT2626_Main

#Region "定数"
    Public Const C_入力可 As Integer = 1                '画面定義 Flag "0001"
    Public Const C_DataTable_1 As Integer = 1           '集計明細の出力テーブル番号
    Public Const C_JIKOUMOKU_OFF As Integer = 0         '項目チェック処理なし

    ''' <summary>
    ''' Each command constant equals the number in its name.
    ''' </summary>
    Public Const COMMANDNO01 As Integer = 1
    Public Const COMMANDNO02 As Integer = 2
    Public Const COMMANDNO03 As Integer = 3
    Public Const COMMANDNO04 As Integer = 4
    Public Const COMMANDNO05 As Integer = 5
    Public Const COMMANDNO06 As Integer = 6
    Public Const COMMANDNO07 As Integer = 7
    Public Const COMMANDNO08 As Integer = 8
    Public Const COMMANDNO09 As Integer = 9
    Public Const COMMANDNO10 As Integer = 10
    Public Const COMMANDNO11 As Integer = 11
    Public Const COMMANDNO12 As Integer = 12
    Public Const COMMANDNO15 As Integer = 15
    Public Const COMMANDNO19 As Integer = 19
    Public Const COMMANDNO20 As Integer = 20
    Public Const COMMANDNO27 As Integer = 27
    Public Const COMMANDNO51 As Integer = 51
    Public Const COMMANDNO53 As Integer = 53

    Public Const MSG00020 As Integer = 20
    Public Const MSG00021 As Integer = 21
    Public Const MSG00023 As Integer = 23
    Public Const MSG00024 As Integer = 24
    Public Const MSG00025 As Integer = 25
    Public Const MSG00029 As Integer = 29
#End Region

#Region "レコード型"
    ''' <summary>画面定義の項目（1 レコード = 1 項目）</summary>
    Public Structure udt項目Data
        ''' <summary>
        ''' The name is trimmed before it is shown as the row label.
        ''' </summary>
        Public mstrName As String
        ''' <summary>
        ''' Only C_入力可 (1) makes the row visible, and any other value leaves it hidden.
        ''' </summary>
        Public mintFlag As Integer
        Public mintKey As Integer
        ''' <summary>
        ''' The label's top-left corner; the From and To boxes and the name labels are placed
        ''' relative to it.
        ''' </summary>
        Public mintPosX As Integer
        Public mintPosY As Integer
        ''' <summary>
        ''' The tab position is doubled into From/To TabIndex values, for example 5 gives 10 and 11.
        ''' </summary>
        Public mintIndex As Integer
        ''' <summary>
        ''' Only 1 gives the boxes a tab stop.
        ''' </summary>
        Public mintTabStop As Integer
        Public mintHome As Integer
        Public mintOrder As Integer
        Public mintNoteFlag As Integer
        Public mstrNoteContents As String
        ''' <summary>
        ''' A value of 1 adds the To box one row below From.
        ''' </summary>
        Public mintToTxtFlag As Integer
        ''' <summary>
        ''' These values are both the initial box contents and the inclusive allowed range for
        ''' numeric items.
        ''' </summary>
        Public mlngInitFrom As Long
        Public mlngInitTo As Long
        ''' <summary>
        ''' This sets MaxLength and drives the box width at 9 px per byte plus 16.
        ''' </summary>
        Public mintNnsMaxByte As Integer
        Public mintCopyFlag As Integer
        ''' <summary>
        ''' Shown in the function panel on focus and when the row fails validation.
        ''' </summary>
        Public mstrMemo1 As String
        Public mstrMemo2 As String
    End Structure

    ''' <summary>画面定義のチェックボックス・ラジオボックス群</summary>
    Public Structure udtチェックボックス項目Data
        ''' <summary>
        ''' Only C_入力可 shows the group box.
        ''' </summary>
        Public mintFlag As Integer
        Public mstrGbxNm As String
        Public mintLocationX As Integer
        Public mintLocationY As Integer
        Public mintSizeWidth As Integer
        Public mintSizeHeight As Integer
        ''' <summary>
        ''' The five fields for each button j must keep these exact names, because the range form
        ''' builds them as strings such as "mblnchkNm" &amp; j &amp; "Flag".
        ''' </summary>
        Public mblnchkNm1Flag As Boolean
        Public mintchkNm1_X As Integer
        Public mintchkNm1_Y As Integer
        Public mstrchkNm1 As String
        ''' <summary>
        ''' The range form writes the live checked state back here whenever the button changes.
        ''' </summary>
        Public mblnchkNm1_Chk As Boolean
        Public mblnchkNm2Flag As Boolean
        Public mintchkNm2_X As Integer
        Public mintchkNm2_Y As Integer
        Public mstrchkNm2 As String
        Public mblnchkNm2_Chk As Boolean
        Public mblnchkNm3Flag As Boolean
        Public mintchkNm3_X As Integer
        Public mintchkNm3_Y As Integer
        Public mstrchkNm3 As String
        Public mblnchkNm3_Chk As Boolean
        Public mblnchkNm4Flag As Boolean
        Public mintchkNm4_X As Integer
        Public mintchkNm4_Y As Integer
        Public mstrchkNm4 As String
        Public mblnchkNm4_Chk As Boolean
        Public mblnchkNm5Flag As Boolean
        Public mintchkNm5_X As Integer
        Public mintchkNm5_Y As Integer
        Public mstrchkNm5 As String
        Public mblnchkNm5_Chk As Boolean
        Public mblnchkNm6Flag As Boolean
        Public mintchkNm6_X As Integer
        Public mintchkNm6_Y As Integer
        Public mstrchkNm6 As String
        Public mblnchkNm6_Chk As Boolean
    End Structure

    ''' <summary>帳票ヘッダー項目</summary>
    Public Structure udt帳票ヘッダー項目Data
        Public mstrHeaderNm1, mstrHeaderNm2, mstrHeaderNm3, mstrHeaderNm4, mstrHeaderNm5 As String
        Public mstrHeaderNm6, mstrHeaderNm7, mstrHeaderNm8, mstrHeaderNm9, mstrHeaderNm10 As String
        Public mstrHeaderNm11, mstrHeaderNm12, mstrHeaderNm13, mstrHeaderNm14, mstrHeaderNm15 As String
        Public mstrHeaderNm16, mstrHeaderNm17, mstrHeaderNm18, mstrHeaderNm19, mstrHeaderNm20 As String
        Public mstrHeaderNm21, mstrHeaderNm22, mstrHeaderNm23, mstrHeaderNm24, mstrHeaderNm25 As String
        Public mstrHeaderNm26, mstrHeaderNm27, mstrHeaderNm28, mstrHeaderNm29, mstrHeaderNm30 As String
    End Structure

    ''' <summary>コマンドライン（カンマ区切り）の 1 項目</summary>
    Public Structure udtCommandData
        Public mstrConnand As String
    End Structure

    ''' <summary>集計の作業域（1 日分）</summary>
    Public Structure udtItemData
        Public intNo As Integer
        Public intDate As Integer
        Public decKosu, decUrkei, decSori, decSIIRE As Decimal
        Public decYKosu, decYUrkei, decYSori, decYSIIRE As Decimal
        Public decMKosu, decMUrkei, decMSori, decMSIIRE As Decimal
        Public decZKosu, decZUrkei, decZSori, decZSIIRE As Decimal
    End Structure

    Public Structure udtItemDate
        Public intDate As Integer
    End Structure
#End Region

#Region "共通オブジェクト"
    ''' <summary>
    ''' These objects are created once when the module is first used and shared by every form.
    ''' </summary>
    Public gobjCommDB As New clsCommDB
    ''' <summary>
    ''' This module connection is separate from clsCommDB.mcnnMate, which pfcDBOpen replaces.
    ''' </summary>
    Public mcnnMate As New Npgsql.NpgsqlConnection
    ''' <summary>
    ''' fncMaster in the range form maps item numbers to these master objects, for example item 1 to
    ''' gobjTenpo and item 11 to gobjTanto.
    ''' </summary>
    Public gobjTenpo As New clsマスタ("tenpo")
    Public gobjDbnri As New clsマスタ("dbnri")
    Public gobjBunri As New clsマスタ("bunri")
    Public gobjBumon As New clsマスタ("bumon")
    Public gobjTanto As New clsマスタ("tanto")
    Public gobjSiire As New clsマスタ("siire")
    Public gobjMaker As New clsマスタ("maker")
    Public gobjClass As New clsマスタ("class")
    Public gobjSyohn As New clsマスタ("syohn")
    Public gobjKmf As New clsマスタ("kmf")
    Public gobjRegmf As New clsマスタ("regmf")
    Public gobjSystm As New clsシステム
    Public gobj日付管理 As New cls日付管理
    Public gFrmMs_Get As New FrmMs_Get
    Public gFrm集計明細 As New Frm集計明細.mFrm集計明細
    ''' <summary>
    ''' This is a single shared instance, and the settings form reads its definition file name from
    ''' it.
    ''' </summary>
    Public gFrmプリント範囲 As New Frmプリント範囲.mFrmプリント範囲
    Public gFrmグラフ As New FrmMT2626_グラフ
#End Region

#Region "グローバル変数"
    Public gstrVER As String
    ''' <summary>
    ''' It is joined to the definition file name by plain concatenation, so the separator must come
    ''' from one of the two parts.
    ''' </summary>
    Public gstrAPL_PATH As String
    Public gstrPGMID As String = "MT2626"
    Public gHeaderTitle As String
    ''' <summary>
    ''' The settings form reads this to preselect a printer and overwrites it on OK.
    ''' </summary>
    Public gstrPrinterNm As String
    Public gint期首 As Integer
    Public gint締日 As Integer
    Public gintSTART_Date As Integer
    Public gintSTART_Time As Integer
    Public gintDate_S As Integer
    Public gintDate_E As Integer
    Public gintZDate_S As Integer
    Public gintZDate_E As Integer
    Public gintMax_date As Integer
    Public gintPrintType As Integer         '1:表示 2:即印字 3:PDF

    '初期設定
    Public gintIni会社 As Integer
    Public gintIni店舗 As Integer
    Public gstrIni名称 As String
    Public gintIni端末 As Integer
    Public gstrIni端末名称 As String
    ''' <summary>
    ''' Inside the range form, that form's own field of the same name is used instead of this one.
    ''' </summary>
    Public glngIni担当者 As Long
    Public gintInt複数起動 As Integer
    Public gstrIniオラクル As String
    Public gstrIniCSV_READ_PATH As String
    Public gstrIniCSV_READ_PATHLast As String
    Public gintIniCSV_READ_Last As Integer
    Public gstrIniCSV_WRITE_PATH As String
    Public gstrIniCSV_WRITE_PATHLast As String
    Public gintIniCSV_WRITE_Last As Integer
    Public gstrIniEXCEL_PATH As String
    Public gstrIniPDF_PATH As String
    Public gstrIniLOG_PATH As String
    Public gstrIniLOG As String
    Public gintIni端末Level As Integer
    Public gintIni担当Level As Integer
    Public gintIniメンテMode As Integer
    Public gblnIni実行chk As Boolean
    Public gintIniSuperPassWord As Integer
    Public gintIniPrintNo As Integer
    Public gintIni検索 As Integer
    Public gintIni処理店舗 As Integer
    Public gstrIniプリンター As String
    Public gintIni週開始曜日 As Integer
    Public gintIni下代表示 As Integer

    'Ｆキー色
    Public gcolB表示 As Color = Color.LightSkyBlue
    Public gcolF表示 As Color = Color.Black
    Public gcolB即印字 As Color = Color.LightGreen
    Public gcolF即印字 As Color = Color.Black
    Public gcolBＰＤＦ As Color = Color.Khaki
    Public gcolFＰＤＦ As Color = Color.Black
    Public gcolBＣＳＶ As Color = Color.Wheat
    Public gcolFＣＳＶ As Color = Color.Black

    '画面定義
    Public gudtCommandData(5) As udtCommandData
    ''' <summary>
    ''' These are sized 0 to 15 and 0 to 2, while the range form uses indexes 1 to 15 and 1 to 2.
    ''' </summary>
    Public gudt項目Data(15) As udt項目Data
    Public gudtチェックボックス項目Data(2) As udtチェックボックス項目Data
    Public gudtラジオボックス項目Data(2) As udtチェックボックス項目Data
    Public gudt帳票ヘッダー項目Data(4) As udt帳票ヘッダー項目Data

    'データ
    Public gdtbMain As New DataTable
    Public gdtb数量 As New DataTable
    Public gdtb金額 As New DataTable
    Public gdtb粗利額 As New DataTable
    Public gdtb粗利率 As New DataTable
    Public gdtb仕入 As New DataTable
    Public gItemData As udtItemData
    ''' <summary>
    ''' This array is declared without a size.
    ''' </summary>
    Public gItemDate() As udtItemDate
#End Region

End Module
