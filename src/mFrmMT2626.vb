' Builds a department monthly trend graph. Load opens or reuses the shared connection, hands it to
' every table object, and loads the settings and the screen definition XML. Shown sets up the
' modal range form gFrmプリント範囲 and closes this form once that dialog returns. Function keys from
' the range form or the graph form arrive in gFrmプリント範囲_Out, where F12 runs subデータ取得処理: it creates
' one gdtbMain row per day of the month and runs two aggregation passes through gFrm集計明細 (the
' chosen month, then a year earlier), folded into running totals. It then fills five per-measure
' tables for gFrmグラフ, sharing state through module globals such as gItemData, gItemDate and the
' gdtb tables.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Xml.Serialization
Imports System.Text
Imports MT2626.ModMT2626_Main
Imports NnsTextBox
''' <summary>
''' Startup form whose event handlers prepare the shared globals and the range form. Events raised
''' by the range form and the graph form call back into its private routines for aggregation,
''' charting, printing and PDF output.
''' </summary>
Public Class mFrmMT2626

#Region "Menber Define"
    ''' <summary>
    ''' Each field holds one comma-separated record. Field 0 is a placeholder that is skipped; the
    ''' remaining positions are fixed per record kind, as read by the sub…変換処理 routines.
    ''' XmlSerializer writes the whole structure to, and reads it from, the screen definition file.
    ''' </summary>
    Public Structure XmlData
        Public Xml名称 As String
        Public Xmlタイトル As String
        Public Xml店舗 As String
        Public Xml年月 As String
        Public Xml日付 As String
        Public Xml大分類 As String
        Public Xml分類 As String
        Public Xml部門 As String
        Public Xml仕入先 As String
        Public Xmlメーカー As String
        Public Xml商品 As String
        Public Xml得意先 As String
        Public Xml担当者 As String
        Public Xmlクラス As String
        Public Xml委託 As String
        Public Xmlレポート As String
        Public Xmlレジ As String
        Public Xmlチェック1 As String
        Public Xmlチェック2 As String
        Public Xmlラジオ1 As String
        Public Xmlラジオ2 As String
        Public Xml帳票ヘッダーA As String
        Public Xml帳票ヘッダーB As String
        Public Xml帳票ヘッダーC As String
        Public Xml帳票ヘッダーD As String
        Public Xmlプリンター As String
    End Structure
    ''' <summary>
    ''' Set to True only when Load opened the connection itself. FormClosed then closes it; a
    ''' connection inherited from ModMT2626_Main is left open.
    ''' </summary>
    Private mblnDBOpen As Boolean           'DBをオープンしたらTrue
    ''' <summary>
    ''' Relative path. subXml_画面定義_Read prefixes it with the startup folder, and Shown passes the
    ''' same relative path to the range form.
    ''' </summary>
    Private mstr画面定義_File As String = "\INI\MT2626_部門月間推移グラフ.xml" '画面定義XML
    Private mstrXml画面定義_File As String
    ''' <summary>
    ''' Used for both reading and writing the definition file, so Japanese captions round-trip with
    ''' one encoding.
    ''' </summary>
    Private Shift_JIS As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
    ''' <summary>
    ''' Filled either by deserialising the definition file or by subXML_NoFile. subXml_to_項目Data
    ''' then splits it into the global item arrays.
    ''' </summary>
    Public mXml画面定義 As New XmlData
    Private serializer As New XmlSerializer(GetType(XmlData)) '画面定義XML

    ''' <summary>
    ''' Reset before each run. It sums the row counts of both aggregation passes, and a run whose
    ''' total is 0 shows the no-data message and skips the graph.
    ''' </summary>
    Private mdecRec_Cnt As Decimal = 0      '件数
    Private mdecRec_Cnt_M As Decimal = 0    '今年件数
    Private mdecRec_Cnt_T As Decimal = 0    '前年件数

#End Region
    Dim mTxtBox As NnsTextBox.NnsTextBox
    Dim mintTag As Integer
    ''' <summary>
    ''' Raw command-line argument string. subＣｏｍｍａｎｄ項目定義変換処理 splits it on commas into
    ''' gudtCommandData.
    ''' </summary>
    Dim mstrCommand As String           'コマンド名
    ''' <summary>
    ''' Function-key slot numbers. They index the CntFP arrays and the range form's Fkey array,
    ''' which Shown fills for slots 1 to 24, and gFrmプリント範囲_Out receives them as the event argument.
    ''' </summary>
    Const C_F終了 As Integer = 1
    Const C_F中止 As Integer = 3
    Const C_F印刷 As Integer = 5
    Const C_F即印刷 As Integer = 6
    Const C_FＰＤＦ As Integer = 7
    Const C_FＣＳＶ As Integer = 8
    Const C_F実行 As Integer = 12
    Const C_F担当 As Integer = 13
    Const C_F設定 As Integer = 17
    ''' <summary>
    ''' Indexes into gudt項目Data for each input item. Slot 0 holds the title record.
    ''' </summary>
    Const C_店舗 As Integer = 1
    Const C_年月 As Integer = 2
    Const C_日付 As Integer = 3
    Const C_大分 As Integer = 4
    Const C_分類 As Integer = 5
    Const C_部門 As Integer = 6
    Const C_仕入先 As Integer = 7
    Const C_メーカー As Integer = 8
    Const C_商品 As Integer = 9
    Const C_得意先 As Integer = 10
    Const C_担当者 As Integer = 11
    Const C_担当者変更 As Integer = 91
    Const C_クラス As Integer = 12
    Const C_委託 As Integer = 13
    Const C_レポート As Integer = 14
    Const C_レジ As Integer = 15
    ' チェックボックスの定数
    Const C_チェック1 As Integer = 1
    Const C_チェック2 As Integer = 2
    ' ラジオボックスの定数
    Const C_ラジオ1 As Integer = 1
    Const C_ラジオ2 As Integer = 2
    ' 帳票ヘッダー項目の定数
    Const C_ヘッダー1 As Integer = 1
    Const C_ヘッダー2 As Integer = 2
    Const C_ヘッダー3 As Integer = 3
    Const C_ヘッダー4 As Integer = 4
    Const C_基本 As Integer = 0
    Const C_バラ As Integer = 1

    ''' <summary>
    ''' Process entry point. The message loop runs on this form, so the process ends when it closes.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(New mFrmMT2626)
    End Sub

    ''' <summary>
    ''' Hands the operator, operator level and last CSV write path back to the shared settings
    ''' object before psb共通終了 runs. It then releases the connection and every shared table and form
    ''' reference.
    ''' </summary>
    Private Sub mFrmMT2626_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        '初期設定の書き込み
        gobjCommDB.Xml初期設定.Xml担当者 = Format(glngIni担当者, "0")
        gobjCommDB.Xml初期設定.Xml担当Level = Format(gintIni担当Level, "0")
        gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATHLast = gstrIniCSV_WRITE_PATHLast

        '共通終了処理
        gobjCommDB.psb共通終了()

        ' The connection is closed only when this form opened it, as recorded in Load.
        If mblnDBOpen = True Then
            gobjCommDB.mcnnMate.Close()
        End If

        gobjCommDB = Nothing
        ModMT2626_Main.gobjTenpo = Nothing
        ModMT2626_Main.gobjDbnri = Nothing
        ModMT2626_Main.gobjBunri = Nothing
        ModMT2626_Main.gobjBumon = Nothing
        ModMT2626_Main.gobjTanto = Nothing
        ModMT2626_Main.gobjSystm = Nothing
        ModMT2626_Main.gobjSiire = Nothing
        ModMT2626_Main.gobjMaker = Nothing
        ModMT2626_Main.gobjClass = Nothing
        ModMT2626_Main.gobjSyohn = Nothing
        ModMT2626_Main.gobjKmf = Nothing
        ModMT2626_Main.gobjRegmf = Nothing
        ModMT2626_Main.gFrmMs_Get = Nothing
        ModMT2626_Main.gFrm集計明細 = Nothing
        ModMT2626_Main.gFrmプリント範囲 = Nothing
        ModMT2626_Main.gFrmグラフ = Nothing
    End Sub

    ''' <summary>
    ''' Order matters here. The application path must be set before pfc共通開始, and the settings must
    ''' be read before the definition XML, whose path uses gstrAPL_PATH. The system record must be
    ''' fetched before 期首 and 締日 are read from it.
    ''' </summary>
    Private Sub mFrmMT2626_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'バージョン
        gstrVER = "Ver " & Me.ProductVersion

        'アプリケーションフォルダの保存
        gstrAPL_PATH = Application.StartupPath

        '共通開始処理
        gobjCommDB.mstrPATH = gstrAPL_PATH
        ' End stops the process at once, so no later step of Load runs when common start-up fails.
        If gobjCommDB.pfc共通開始() = False Then
            MsgBox("プログラム開始できませんでした。強制終了いたします。")
            End
        End If

        'データベースオープン
        If ModMT2626_Main.mcnnMate.State = ConnectionState.Closed Then
            If gobjCommDB.pfcDBOpen = False Then
                MsgBox("データベースに接続できませんでした。強制終了いたします。")
                End
            Else
                'コネクション代入
                ModMT2626_Main.mcnnMate = gobjCommDB.mcnnMate
                mblnDBOpen = True
            End If
        Else
            gobjCommDB.mcnnMate = ModMT2626_Main.mcnnMate
            mblnDBOpen = False
        End If
        ' Every table object and child form receives the same connection instance, so all their
        ' queries run on one session.
        gobjTenpo.mcnnMate = gobjCommDB.mcnnMate
        gobjDbnri.mcnnMate = gobjCommDB.mcnnMate
        gobjBunri.mcnnMate = gobjCommDB.mcnnMate
        gobjBumon.mcnnMate = gobjCommDB.mcnnMate
        gobjTanto.mcnnMate = gobjCommDB.mcnnMate
        gobjSystm.mcnnMate = gobjCommDB.mcnnMate
        gobjSiire.mcnnMate = gobjCommDB.mcnnMate
        gobjMaker.mcnnMate = gobjCommDB.mcnnMate
        gobjClass.mcnnMate = gobjCommDB.mcnnMate
        gobjSyohn.mcnnMate = gobjCommDB.mcnnMate
        gobjKmf.mcnnMate = gobjCommDB.mcnnMate
        gobjRegmf.mcnnMate = gobjCommDB.mcnnMate
        gFrmMs_Get.mcnnMate = gobjCommDB.mcnnMate
        gFrm集計明細.gcnnMate = gobjCommDB.mcnnMate
        gFrmプリント範囲.mcnnMate = gobjCommDB.mcnnMate

        'テーブルインスタンスセット
        gobjTenpo.mobjcommDB = gobjCommDB
        gobjDbnri.mobjcommDB = gobjCommDB
        gobjBunri.mobjcommDB = gobjCommDB
        gobjBumon.mobjcommDB = gobjCommDB
        gobjTanto.mobjcommDB = gobjCommDB
        gobjSystm.mobjcommDB = gobjCommDB
        gobjSiire.mobjcommDB = gobjCommDB
        gobjMaker.mobjcommDB = gobjCommDB
        gobjClass.mobjcommDB = gobjCommDB
        gobjSyohn.mobjcommDB = gobjCommDB
        gobjKmf.mobjcommDB = gobjCommDB
        gobjRegmf.mobjcommDB = gobjCommDB
        gFrmプリント範囲.gobjCommDB = gobjCommDB

        '日付取得
        gobjCommDB.pfcGetSysdate()
        gintSTART_Date = gobjCommDB.mintSYSDATE
        gintSTART_Time = gobjCommDB.mintSYSDATE_Time

        '初期設定の読み込み
        gintIni会社 = gobjCommDB.Xml初期設定.Xml会社
        gintIni店舗 = gobjCommDB.Xml初期設定.Xml店舗
        gstrIni名称 = gobjCommDB.Xml初期設定.Xml名称
        gintIni端末 = gobjCommDB.Xml初期設定.Xml端末
        gstrIni端末名称 = gobjCommDB.Xml初期設定.Xml端末名称
        glngIni担当者 = gobjCommDB.Xml初期設定.Xml担当者
        gintInt複数起動 = gobjCommDB.Xml初期設定.Xml複数起動
        gstrIniオラクル = gobjCommDB.Xml初期設定.Xmlオラクル
        gstrIniCSV_READ_PATH = gobjCommDB.Xml初期設定.XmlCSV_READ_PATH
        gstrIniCSV_READ_PATHLast = gobjCommDB.Xml初期設定.XmlCSV_READ_PATHLast
        gintIniCSV_READ_Last = gobjCommDB.Xml初期設定.XmlCSV_READ_Last
        gstrIniCSV_WRITE_PATH = gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATH
        gstrIniCSV_WRITE_PATHLast = gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATHLast
        gintIniCSV_WRITE_Last = gobjCommDB.Xml初期設定.XmlCSV_WRITE_Last
        gstrIniEXCEL_PATH = gobjCommDB.Xml初期設定.XmlEXCEL_PATH
        gstrIniPDF_PATH = gobjCommDB.Xml初期設定.XmlPDF_PATH
        gstrIniLOG_PATH = gobjCommDB.Xml初期設定.XmlLOG_PATH
        gstrIniLOG = gobjCommDB.Xml初期設定.XmlLOG
        gintIni端末Level = gobjCommDB.Xml初期設定.Xml端末Level
        gintIni担当Level = gobjCommDB.Xml初期設定.Xml担当Level
        gintIniメンテMode = gobjCommDB.Xml初期設定.XmlメンテMode
        gblnIni実行chk = gobjCommDB.Xml初期設定.Xml実行チェック
        gintIniSuperPassWord = gobjCommDB.Xml初期設定.XmlSuperPassWord
        gintIniPrintNo = gobjCommDB.Xml初期設定.XmlPrintNo
        gintIni検索 = gobjCommDB.Xml初期設定.Xml検索
        gintIni処理店舗 = gobjCommDB.Xml初期設定.Xml処理店舗
        gstrIniプリンター = gobjCommDB.Xml初期設定.Xmlプリンター                   '2014.08.01
        gintIni週開始曜日 = gobjCommDB.Xml初期設定.Xml週開始曜日
        gintIni下代表示 = gobjCommDB.Xml初期設定.Xml下代表示                       '2018/03/20

        ' Microsoft.VisualBasic.Command returns the whole argument string without the executable
        ' name.
        mstrCommand = Microsoft.VisualBasic.Command()

        ' Reads or creates the screen definition and also parses mstrCommand, which must be set
        ' first.
        Call subXml_画面定義_Read()   '画面定義XMLデータ取得

        ' Clears the system record buffer and sets the company key before fetching, so fncシステム_get
        ' reads the row for this company.
        Call gobjSystm.subシステム_Clear_All()      ' 2010/02/02
        gobjSystm.mudtSYSTM(0).mintKAISYA = gintIni会社               ' 2010/02/02
        Call gobjSystm.fncシステム_get()
        '期首取得
        gint期首 = gobjSystm.mudtSYSTM(0).mintHAJIME
        '締日取得
        gint締日 = gobjSystm.mudtSYSTM(0).mintSIME

        ' Adds the column layouts to the six tables. It runs once per process, because adding a
        ' column name that already exists in a DataTable raises an exception.
        subDataTable_Set()
    End Sub

    ''' <summary>
    ''' Raised when the range form is shown. The text is preselected unless 処理店舗 is 99999, the value
    ''' that makes sub集計明細_共通項目作成 take the store range from the screen rather than from the fixed
    ''' store.
    ''' </summary>
    Private Sub gFrmプリント範囲_ShownGo()
        If gintIni処理店舗 <> 99999 Then
            gFrmプリント範囲.txt年月From.SelectAll()
        End If
    End Sub
    ''' <summary>
    ''' Wires the callbacks, copies the definition arrays and header captions into the range form,
    ''' and sets its function keys. It then shows the range form modally and closes this form when
    ''' that dialog returns.
    ''' </summary>
    Private Sub FrmMT2626_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Dim i As Integer

        ' The graph form and the range form both route their function-key events to the same
        ' dispatcher, so keys pressed on the graph form act on the same data.
        AddHandler gFrmグラフ.Frmプリント範囲_Out, AddressOf gFrmプリント範囲_Out
        AddHandler gFrmプリント範囲.Frmプリント範囲_Out, AddressOf gFrmプリント範囲_Out
        AddHandler gFrmプリント範囲.Frmプリント範囲_ShownGo, AddressOf gFrmプリント範囲_ShownGo

        With gFrmプリント範囲
            .mstr画面定義_File = mstr画面定義_File
            ' The ReDim allocation is replaced straight away by the assignment. After it, the
            ' range form and the module share one array object, so changes made through either
            ' name are visible to both.
            ReDim .gudtCommandData(gudtCommandData.GetUpperBound(0) + 1)
            .gudtCommandData = gudtCommandData
            ReDim .gudtチェックボックス項目Data(gudtチェックボックス項目Data.GetUpperBound(0) + 1)
            .gudtチェックボックス項目Data = gudtチェックボックス項目Data
            ReDim .gudtラジオボックス項目Data(gudtラジオボックス項目Data.GetUpperBound(0) + 1)
            .gudtラジオボックス項目Data = gudtラジオボックス項目Data
            ReDim .gudt項目Data(gudt項目Data.GetUpperBound(0) + 1)
            .gudt項目Data = gudt項目Data
            ' The title comes from field 17 of the Xmlタイトル record, via sub各項目定義変換処理.
            gHeaderTitle = gudt項目Data(0).mstrMemo1.TrimEnd
            ' Full-width and half-width spaces are removed for the caption. For example, "部 門 月 間
            ' 推 移 グ ラ フ" becomes "部門月間推移グラフ" after the program ID.
            .Text = gstrPGMID & Replace(Replace(gHeaderTitle, "　", ""), " ", "")

            .CntHP.mcntHP_Init()

            .CntHP.mcntHP_NAME(0) = gHeaderTitle
            .CntHP.mcntHP_NAME(1) = gstrIni名称
            .CntHP.mcntHP_NAME(2) = gstrVER
            .CntHP.mcntHP_NAME(3) = "店舗番号:"
            .CntHP.mcntHP_NAME(4) = Format(gintIni店舗, "####0")
            .CntHP.mcntHP_NAME(5) = "端末番号:"
            .CntHP.mcntHP_NAME(6) = Format(gintIni端末, "####0")
            .CntHP.mcntHP_NAME(7) = "担当者:"
            .CntHP.mcntHP_NAME(8) = Format(glngIni担当者, "####0")
            ' Header slot 11 is overwritten only when the definition names a printer. A blank
            ' value leaves whatever mcntHP_Init put there.
            If Len(mXml画面定義.Xmlプリンター.Trim) > 0 Then
                .CntHP.mcntHP_NAME(11) = mXml画面定義.Xmlプリンター
            End If
            .CntHP.mcntHP_Disp()

            .CntFP.mcntFP_Init()

            ' Each slot gets an enabled flag, a key label, a caption and colours. The 担当 and 設定
            ' entries use slots 13 and 17 with the labels "F1 " and "F5 ".
            .CntFP.mcntFPintF_FUNC(0) = True
            .CntFP.mcntFPintF_FUNC(C_F終了) = True
            .CntFP.mcntFPstrL_NAME(C_F終了) = "F1"
            .CntFP.mcntFPstrB_NAME(C_F終了) = "終了"
            .CntFP.mcntFPcolBColor(C_F終了) = Color.LightCoral
            .CntFP.mcntFPcolFColor(C_F終了) = Color.Black
            .CntFP.mcntFPintF_FUNC(C_F中止) = False
            .CntFP.mcntFPstrL_NAME(C_F中止) = "F3"
            .CntFP.mcntFPstrB_NAME(C_F中止) = "中止"
            .CntFP.mcntFPcolBColor(C_F中止) = Color.LightPink
            .CntFP.mcntFPcolFColor(C_F中止) = Color.Red
            .CntFP.mcntFPintF_FUNC(C_F印刷) = True
            .CntFP.mcntFPstrL_NAME(C_F印刷) = "F5"
            .CntFP.mcntFPstrB_NAME(C_F印刷) = "表示"
            .CntFP.mcntFPcolBColor(C_F印刷) = gcolB表示
            .CntFP.mcntFPcolFColor(C_F印刷) = gcolF表示
            .CntFP.mcntFPintF_FUNC(C_F即印刷) = True
            .CntFP.mcntFPstrL_NAME(C_F即印刷) = "F6"
            .CntFP.mcntFPstrB_NAME(C_F即印刷) = "即印字"
            .CntFP.mcntFPcolBColor(C_F即印刷) = gcolB即印字
            .CntFP.mcntFPcolFColor(C_F即印刷) = gcolF即印字
            .CntFP.mcntFPintF_FUNC(C_FＰＤＦ) = True
            .CntFP.mcntFPstrL_NAME(C_FＰＤＦ) = "F7"
            .CntFP.mcntFPstrB_NAME(C_FＰＤＦ) = "ＰＤＦ"
            .CntFP.mcntFPcolBColor(C_FＰＤＦ) = gcolBＰＤＦ
            .CntFP.mcntFPcolFColor(C_FＰＤＦ) = gcolFＰＤＦ
            .CntFP.mcntFPintF_FUNC(C_FＣＳＶ) = False
            .CntFP.mcntFPstrL_NAME(C_FＣＳＶ) = "F8"
            .CntFP.mcntFPstrB_NAME(C_FＣＳＶ) = "ＣＳＶ"
            .CntFP.mcntFPcolBColor(C_FＣＳＶ) = gcolBＣＳＶ
            .CntFP.mcntFPcolFColor(C_FＣＳＶ) = gcolFＣＳＶ
            .CntFP.mcntFPintF_FUNC(C_F実行) = True
            .CntFP.mcntFPstrL_NAME(C_F実行) = "F12"
            .CntFP.mcntFPstrB_NAME(C_F実行) = "実行"
            .CntFP.mcntFPcolBColor(C_F実行) = Color.White
            .CntFP.mcntFPcolFColor(C_F実行) = Color.Black
            .CntFP.mcntFPintF_FUNC(C_F担当) = False
            .CntFP.mcntFPstrL_NAME(C_F担当) = "F1 "
            .CntFP.mcntFPstrB_NAME(C_F担当) = "担当者"
            .CntFP.mcntFPcolBColor(C_F担当) = Color.LightGray
            .CntFP.mcntFPcolFColor(C_F担当) = Color.Black
            .CntFP.mcntFPintF_FUNC(C_F設定) = False
            .CntFP.mcntFPstrL_NAME(C_F設定) = "F5 "
            .CntFP.mcntFPstrB_NAME(C_F設定) = "設定"
            .CntFP.mcntFPcolBColor(C_F設定) = Color.LightGray
            .CntFP.mcntFPcolFColor(C_F設定) = Color.Black
            ' Copies the enabled flags into Fkey for all 24 slots before cntsubFP_Disp draws the
            ' key bar.
            For i = 1 To 24
                .Fkey(i) = .CntFP.mcntFPintF_FUNC(i)
            Next i
            .CntFP.cntsubFP_Disp(1)
            .mblnChk_Cancel = False
            ' Redraws the operator number zero-padded to five digits, replacing the "####0" form
            ' set above.
            .CntHP.mcntHP_NAME(8) = Format(glngIni担当者, "00000")
            .CntHP.mcntHP_Disp()

            ' These per-key states override the copies made in the loop. Print, instant print, PDF
            ' and CSV start disabled, while exit, cancel, run, operator and settings start
            ' enabled. subFkey_Function then applies them.
            .Fkey(C_F終了) = True                 '終了
            .Fkey(C_F中止) = True                 '中止
            .Fkey(C_F印刷) = False                '印刷
            .Fkey(C_F即印刷) = False                '即印
            .Fkey(C_FＰＤＦ) = False                'PDF
            .Fkey(C_FＣＳＶ) = False               'CSV
            .Fkey(C_F実行) = True                '実行
            .Fkey(C_F担当) = True                '担当者
            .Fkey(C_F設定) = True                '設定
            .subFkey_Function()

            ' Default selections: both boxes of check group 1 and the first option of radio group
            ' 1.
            .gudtチェックボックス項目Data(1).mblnchkNm1_Chk = True
            .gudtチェックボックス項目Data(1).mblnchkNm2_Chk = True
            .gudtラジオボックス項目Data(1).mblnchkNm1_Chk = True
            ' Must run before ShowDialog so the period option chosen on the command line is
            ' already selected when the dialog appears.
            Call subCommand_処理()
            ' Blocks until the range form closes. Closing this form afterwards ends the message
            ' loop started in Main.
            .ShowDialog()
            Me.Enabled = True               ' Mono では無効なフォームは閉じない
            Me.Close()
        End With
    End Sub
    ''' <summary>
    ''' Selects one option of radio group 2 from command token 1, and only when that group's flag is
    ''' C_入力可. An empty or missing token, a non-numeric token or 0 selects option 6. The numbers 1
    ''' to 5 select options 1 to 5, and any other number falls back to option 6. For example, an
    ''' argument string "3" selects the third option.
    ''' </summary>
    Private Sub subCommand_処理()
        Dim clsFrm As Frmプリント範囲.mFrmプリント範囲

        clsFrm = gFrmプリント範囲
        If clsFrm.gudtラジオボックス項目Data(C_ラジオ2).mintFlag = C_入力可 Then
            ' Comparing a String to Nothing with = is also True for "", so an empty first token
            ' takes this branch too.
            If gudtCommandData(1).mstrConnand = Nothing Then
                clsFrm.gudtラジオボックス項目Data(C_ラジオ2).mblnchkNm6_Chk = True    '期間指定
            ElseIf IsNumeric(gudtCommandData(1).mstrConnand) <> True Then
                clsFrm.gudtラジオボックス項目Data(C_ラジオ2).mblnchkNm6_Chk = True    '期間指定
            ElseIf CInt(gudtCommandData(1).mstrConnand) = 0 Then
                clsFrm.gudtラジオボックス項目Data(C_ラジオ2).mblnchkNm6_Chk = True    '期間指定
            Else
                Select Case CInt(gudtCommandData(1).mstrConnand)
                    Case 1  '日次
                        clsFrm.gudtラジオボックス項目Data(C_ラジオ2).mblnchkNm1_Chk = True
                    Case 2  '週次
                        clsFrm.gudtラジオボックス項目Data(C_ラジオ2).mblnchkNm2_Chk = True
                    Case 3  '月次
                        clsFrm.gudtラジオボックス項目Data(C_ラジオ2).mblnchkNm3_Chk = True
                    Case 4  '四半期
                        clsFrm.gudtラジオボックス項目Data(C_ラジオ2).mblnchkNm4_Chk = True
                    Case 5  '年次
                        clsFrm.gudtラジオボックス項目Data(C_ラジオ2).mblnchkNm5_Chk = True
                    Case 6  '期間指定
                        clsFrm.gudtラジオボックス項目Data(C_ラジオ2).mblnchkNm6_Chk = True
                    Case Else   'その他
                        clsFrm.gudtラジオボックス項目Data(C_ラジオ2).mblnchkNm6_Chk = True
                End Select
            End If
        End If
    End Sub
    ''' <summary>
    ''' Loads the definition file when it exists and converts it into the item arrays. When it does
    ''' not exist, defaults are written to that path first and then converted. If deserialisation
    ''' fails, message 90 is shown and the form is closed without converting.
    ''' </summary>
    Private Sub subXml_画面定義_Read()
        Dim sr As System.IO.StreamReader
        Dim Ex As Exception

        mstrXml画面定義_File = gstrAPL_PATH & mstr画面定義_File

        If System.IO.File.Exists(mstrXml画面定義_File) = True Then

            sr = New IO.StreamReader(mstrXml画面定義_File, Shift_JIS)
            Try
                ' Deserialize needs the file's element layout to match XmlData. A missing element
                ' leaves that field Nothing, and Split would then yield a single element, which
                ' the converters index past.
                mXml画面定義 = CType(serializer.Deserialize(sr), XmlData)
                sr.Close()
                Call subXml_to_項目Data() '2012.12.03
            Catch Ex
                With gobjCommDB
                    If .FncGET_MSG(90, 90) = True Then
                        MsgBox(.mstrMsg_1)
                    End If
                End With
                sr.Close()
                Me.Close()
            End Try
        Else
            ' Fills mXml画面定義 with the built-in defaults and saves them, so the next start reads
            ' them from the file.
            Call Me.subXML_NoFile()
            Call Me.subXml_to_項目Data()
        End If
    End Sub
    ''' <summary>
    ''' Each item record follows the column order named in the Xml名称 header record: field 0 is a
    ''' placeholder, then Name, Flag, Key, PosX, PosY and so on up to Memo2. Check and radio records
    ''' hold a flag, a group caption and a group position and size, followed by six groups of flag,
    ''' X, Y and caption.
    ''' </summary>
    Private Sub subXML_NoFile()
        mXml画面定義.Xml名称 = "Dummy,Name           ,Flag,Key,PosX,PosY,Inde,Tabs,Home,Order,Note,NoteContents          ,ToTxtFlag,InitFrom,     InitTo       ,NnsMaxByte,CopyFlag,Memo1                                                      ,Meno2             ,"
        mXml画面定義.Xmlタイトル = "Dummy,           ,0001,000,0000,0000,0000,0000,0999,00000,0000,                      ,000000000,0000000000000,0000000000000,0000000000,00000000,部 門 月 間 推 移 グ ラ フ                                    ,                  ,"
        mXml画面定義.Xml店舗 = "Dummy,店舗コード*:   ,0001,003,0220,0124,0001,0001,0003,00001,0000,店舗                  ,000000001,0000000000000,0000000099999,0000000005,00000001,店舗を設定してください。　０－９９９９９                   ,                  ,"
        mXml画面定義.Xml年月 = "Dummy,基準年月*:     ,0001,000,0220,0176,0002,0001,0900,00000,0002,年月                  ,000000000,0000000000000,0000000999999,0000000007,00000000,年月を設定してください。                                   ,                  ,"
        mXml画面定義.Xml日付 = "Dummy,基準日付*:     ,0000,001,0220,0202,0000,0000,0900,00000,0002,日付                  ,000000001,0000000000000,0000099999999,0000000010,00000000,日付を設定してください。                                   ,                  ,"
        mXml画面定義.Xml大分類 = "Dummy,大分類*:     ,0001,004,0220,0234,0003,0001,0007,00000,0000,大分類                ,000000001,0000000000000,0000000009999,0000000004,00000001,大分類を設定してください。　０－９９９９                   ,                  ,"
        mXml画面定義.Xml分類 = "Dummy,分類*:         ,0001,005,0220,0286,0004,0001,0006,00000,0000,分類                  ,000000001,0000000000000,0000000009999,0000000004,00000001,分類を設定してください。　０－９９９９                     ,                  ,"
        mXml画面定義.Xml部門 = "Dummy,部門*:         ,0001,006,0220,0336,0005,0001,0005,00001,0000,部門                  ,000000001,0000000000000,0000000009999,0000000004,00000001,部門を設定してください。　０－９９９９                     ,                  ,"
        mXml画面定義.Xml仕入先 = "Dummy,仕入先*:     ,0000,007,0220,0386,0000,0001,0008,00001,0000,仕入先                ,000000001,0000000000000,0000000999999,0000000006,00000001,仕入先を設定してください。　０－９９９９９９               ,                  ,"
        mXml画面定義.Xmlメーカー = "Dummy,メーカー*: ,0000,008,0220,0442,0000,0001,0009,00001,0000,メーカー              ,000000001,0000000000000,0000999999999,0000000009,00000001,メーカーを設定してください。　０－９９９９９９９９９       ,                  ,"
        mXml画面定義.Xml商品 = "Dummy,商品*:         ,0000,010,0220,0498,0000,0001,0101,00001,0000,商品　　              ,000000001,0000000000000,0999999999999,0000000013,00000001,商品を設定してください。　０－９９９９９９９９９           ,                  ,"
        mXml画面定義.Xml得意先 = "Dummy,得意先*:     ,0000,012,0220,0554,0000,0001,0022,00001,0000,得意先　              ,000000001,0000000000000,0999999999999,0000000013,00000001,得意先を設定してください。　０－９９９９９９９９９         ,                  ,"
        mXml画面定義.Xml担当者 = "Dummy,担当者*:   　,0000,011,0220,0234,0000,0001,0014,00001,0000,担当者　　            ,000000001,0000000000000,0000000099999,0000000005,00000001,担当者を設定してください。　０－９９９９９９９９９         ,                  ,"
        mXml画面定義.Xmlクラス = "Dummy,クラス*:   　,0000,009,0220,0498,0000,0001,0023,00001,0000,クラス　　            ,000000001,0000000000000,0000000009999,0000000004,00000001,クラスを設定してください。　０－９９９９                   ,                  ,"
        mXml画面定義.Xml委託 = "Dummy,委託   :     　,0000,019,0220,0554,0000,0001,0999,00001,0000,委託　　　            ,000000001,0000000000000,0000000000009,0000000001,00000001,委託を設定してください。　０－９  　　               　　　,                  ,"
        mXml画面定義.Xmlレポート = "Dummy,レポート : ,0000,015,0220,0582,0000,0001,0999,00001,0000,レポート　            ,000000001,0000000000000,0000000009999,0000000004,00000001,レポート番号を設定してください。　０－９９９９  　　       ,                  ,"
        mXml画面定義.Xmlレジ = "Dummy,レジ番号 :     ,0000,020,0220,0480,0000,0001,0999,00001,0000,レジ番号　            ,000000001,0000000000000,0000000009999,0000000004,00000001,レジ番号を設定してください。　０－９９９９  　　      　　 ,                  ,"

        mXml画面定義.Xmlチェック1 = "NotUse,0,プリント店舗,270,410,590,062,1,152,024,個別店舗,1,388,024,店舗合計,0,588,024,box3    ,0,788,024,box4    ,0,588,024,box5    ,0,588,024,box6    ,"
        mXml画面定義.Xmlチェック2 = "NotUse,0,プリント店舗,192,400,590,062,1,152,024,個別店舗,1,388,024,店舗合計,0,588,024,box3    ,0,788,024,box4    ,0,588,024,box5    ,0,588,024,box6    ,"
        mXml画面定義.Xmlラジオ1 = "　NotUse,0,対象部門　　,270,480,590,062,1,152,024,全部門  ,1,388,024,売上部門 ,0,588,024,box3    ,0,788,024,box4    ,0,588,024,box5    ,0,588,024,box6    ,"
        mXml画面定義.Xmlラジオ2 = "　NotUse,0,期間指定    ,030,114,220,300,1,060,040,日 次   ,1,060,080,週      ,1,060,120,月　次  ,1,060,160,４半期  ,1,060,200,年　次  ,1,060,240,期間指定,"

        ' Header records need at least 31 fields, because sub帳票ヘッダー項目定義変換処理 reads index 30.
        ' Trailing empty fields only pad the record to that length.
        mXml画面定義.Xml帳票ヘッダーA = "Dummy ,売上数量,売上客数,売上金額,粗利益,予算,部門,売上数量,客点数,客数,売上金額,客単価,点単価,粗利額,粗利率,売上予算対比,部門名称,構成比,前年対比,構成比,前年対比,構成比,値引金額,前年対比,構成比,前年対比,粗利予算対比,,,,,,"
        mXml画面定義.Xml帳票ヘッダーB = "Dummy ,部門    ,売上数量,客点数  ,客数    ,      　,売上金額,客単価  ,点単価  ,粗利額  ,粗利率  ,売上予算対比,,,,,,,,,,,,,,,,,,,,,,,,,"
        mXml画面定義.Xml帳票ヘッダーC = "Dummy ,部門名称,前年対比,構成比　,前年対比,構成比　,前年対比,        ,構成比　,前年対比,構成比　,粗利予算対比,,,,,,,,,,,,,,,,,,,,,,,,,"
        mXml画面定義.Xml帳票ヘッダーD = "Dummy ,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,"
        mXml画面定義.Xmlプリンター = ""


        ' The second argument False overwrites any existing file. The same Shift_JIS encoding is
        ' used here as for reading.
        Dim sw As New IO.StreamWriter(mstrXml画面定義_File, False, Shift_JIS)
        serializer.Serialize(sw, mXml画面定義)
        sw.Close()

    End Sub
    ''' <summary>
    ''' Splits each definition record on commas and stores it in the matching global slot. The
    ''' printer name is copied as is, and finally the command-line tokens are parsed.
    ''' </summary>
    Private Sub subXml_to_項目Data()
        Dim strData() As String

        ' sub各項目定義変換処理 for slot 0 then sets mintHome again from field 8 of the title record.
        gudt項目Data(0).mintHome = C_レポート
        strData = Split(mXml画面定義.Xmlタイトル, ",")
        Call sub各項目定義変換処理(strData, 0)
        strData = Split(mXml画面定義.Xml店舗, ",")
        Call sub各項目定義変換処理(strData, C_店舗)
        strData = Split(mXml画面定義.Xml年月, ",")
        Call sub各項目定義変換処理(strData, C_年月)
        strData = Split(mXml画面定義.Xml日付, ",")
        Call sub各項目定義変換処理(strData, C_日付)
        strData = Split(mXml画面定義.Xml大分類, ",")
        Call sub各項目定義変換処理(strData, C_大分)
        strData = Split(mXml画面定義.Xml分類, ",")
        Call sub各項目定義変換処理(strData, C_分類)
        strData = Split(mXml画面定義.Xml部門, ",")
        Call sub各項目定義変換処理(strData, C_部門)
        strData = Split(mXml画面定義.Xml仕入先, ",")
        Call sub各項目定義変換処理(strData, C_仕入先)
        strData = Split(mXml画面定義.Xmlメーカー, ",")
        Call sub各項目定義変換処理(strData, C_メーカー)
        strData = Split(mXml画面定義.Xml商品, ",")
        Call sub各項目定義変換処理(strData, C_商品)
        strData = Split(mXml画面定義.Xml得意先, ",")
        Call sub各項目定義変換処理(strData, C_得意先)
        strData = Split(mXml画面定義.Xml担当者, ",")
        Call sub各項目定義変換処理(strData, C_担当者)
        strData = Split(mXml画面定義.Xmlクラス, ",")
        Call sub各項目定義変換処理(strData, C_クラス)
        strData = Split(mXml画面定義.Xml委託, ",")
        Call sub各項目定義変換処理(strData, C_委託)
        strData = Split(mXml画面定義.Xmlレポート, ",")
        Call sub各項目定義変換処理(strData, C_レポート)
        strData = Split(mXml画面定義.Xmlレジ, ",")
        Call sub各項目定義変換処理(strData, C_レジ)
        strData = Split(mXml画面定義.Xmlチェック1, ",")
        Call subチェックボックス定義変換処理(strData, C_チェック1)
        strData = Split(mXml画面定義.Xmlチェック2, ",")
        Call subチェックボックス定義変換処理(strData, C_チェック2)
        strData = Split(mXml画面定義.Xmlラジオ1, ",")
        Call subラジオボックス定義変換処理(strData, C_ラジオ1)
        strData = Split(mXml画面定義.Xmlラジオ2, ",")
        Call subラジオボックス定義変換処理(strData, C_ラジオ2)
        strData = Split(mXml画面定義.Xml帳票ヘッダーA, ",")
        Call sub帳票ヘッダー項目定義変換処理(strData, C_ヘッダー1)
        strData = Split(mXml画面定義.Xml帳票ヘッダーB, ",")
        Call sub帳票ヘッダー項目定義変換処理(strData, C_ヘッダー2)
        strData = Split(mXml画面定義.Xml帳票ヘッダーC, ",")
        Call sub帳票ヘッダー項目定義変換処理(strData, C_ヘッダー3)
        strData = Split(mXml画面定義.Xml帳票ヘッダーD, ",")
        Call sub帳票ヘッダー項目定義変換処理(strData, C_ヘッダー4)
        gstrPrinterNm = mXml画面定義.Xmlプリンター      '2014.08.01

        ' Microsoft.VisualBasic.Split on an empty string returns one empty element. Without
        ' arguments, the first command slot therefore receives "" and subCommand_処理 falls back to
        ' option 6.
        strData = Split(mstrCommand, ",")
        Call subＣｏｍｍａｎｄ項目定義変換処理(strData)

    End Sub
    ''' <summary>
    ''' Token i goes to gudtCommandData(i + 1) when i + 1 equals one of COMMANDNO01 to COMMANDNO05.
    ''' Tokens at other positions are ignored, and slots beyond the token count keep their previous
    ''' values.
    ''' </summary>
    Private Sub subＣｏｍｍａｎｄ項目定義変換処理(ByVal strData() As String)
        Dim i As Integer


        For i = 0 To strData.GetUpperBound(0)
            Select Case i
                Case COMMANDNO01 - 1
                    gudtCommandData(COMMANDNO01).mstrConnand = strData(COMMANDNO01 - 1)
                Case COMMANDNO02 - 1
                    gudtCommandData(COMMANDNO02).mstrConnand = strData(COMMANDNO02 - 1)
                Case COMMANDNO03 - 1
                    gudtCommandData(COMMANDNO03).mstrConnand = strData(COMMANDNO03 - 1)
                Case COMMANDNO04 - 1
                    gudtCommandData(COMMANDNO04).mstrConnand = strData(COMMANDNO04 - 1)
                Case COMMANDNO05 - 1
                    gudtCommandData(COMMANDNO05).mstrConnand = strData(COMMANDNO05 - 1)
            End Select
        Next
    End Sub
    ''' <summary>
    ''' Field 0 is skipped, and fields 1 to 30 become header captions 1 to 30 for the given header
    ''' row. A record with fewer than 31 fields raises IndexOutOfRangeException.
    ''' </summary>
    Private Sub sub帳票ヘッダー項目定義変換処理(ByVal strData() As String, ByVal intI As Integer)
        With gudt帳票ヘッダー項目Data(intI)
            .mstrHeaderNm1 = strData(1)
            .mstrHeaderNm2 = strData(2)
            .mstrHeaderNm3 = strData(3)
            .mstrHeaderNm4 = strData(4)
            .mstrHeaderNm5 = strData(5)
            .mstrHeaderNm6 = strData(6)
            .mstrHeaderNm7 = strData(7)
            .mstrHeaderNm8 = strData(8)
            .mstrHeaderNm9 = strData(9)
            .mstrHeaderNm10 = strData(10)
            .mstrHeaderNm11 = strData(11)
            .mstrHeaderNm12 = strData(12)
            .mstrHeaderNm13 = strData(13)
            .mstrHeaderNm14 = strData(14)
            .mstrHeaderNm15 = strData(15)
            .mstrHeaderNm16 = strData(16)
            .mstrHeaderNm17 = strData(17)
            .mstrHeaderNm18 = strData(18)
            .mstrHeaderNm19 = strData(19)
            .mstrHeaderNm20 = strData(20)
            .mstrHeaderNm21 = strData(21)
            .mstrHeaderNm22 = strData(22)
            .mstrHeaderNm23 = strData(23)
            .mstrHeaderNm24 = strData(24)
            .mstrHeaderNm25 = strData(25)
            .mstrHeaderNm26 = strData(26)
            .mstrHeaderNm27 = strData(27)
            .mstrHeaderNm28 = strData(28)
            .mstrHeaderNm29 = strData(29)
            .mstrHeaderNm30 = strData(30)
        End With
    End Sub
    ''' <summary>
    ''' With Option Strict Off, the string fields are converted implicitly. For example, "024"
    ''' becomes 24, and "1" or "0" becomes True or False for the flag members. A non-numeric value
    ''' in a numeric position raises InvalidCastException. Field 2 is the group caption, and each
    ''' later group of four is flag, X, Y and caption.
    ''' </summary>
    Private Sub subチェックボックス定義変換処理(ByVal strData() As String, ByVal intI As Integer)
        With gudtチェックボックス項目Data(intI)
            .mintFlag = strData(1)
            .mstrGbxNm = strData(2)
            .mintLocationX = strData(3)
            .mintLocationY = strData(4)
            .mintSizeWidth = strData(5)
            .mintSizeHeight = strData(6)
            .mblnchkNm1Flag = strData(7)
            .mintchkNm1_X = strData(8)
            .mintchkNm1_Y = strData(9)
            .mstrchkNm1 = strData(10)
            .mblnchkNm2Flag = strData(11)
            .mintchkNm2_X = strData(12)
            .mintchkNm2_Y = strData(13)
            .mstrchkNm2 = strData(14)
            .mblnchkNm3Flag = strData(15)
            .mintchkNm3_X = strData(16)
            .mintchkNm3_Y = strData(17)
            .mstrchkNm3 = strData(18)
            .mblnchkNm4Flag = strData(19)
            .mintchkNm4_X = strData(20)
            .mintchkNm4_Y = strData(21)
            .mstrchkNm4 = strData(22)
            .mblnchkNm5Flag = strData(23)
            .mintchkNm5_X = strData(24)
            .mintchkNm5_Y = strData(25)
            .mstrchkNm5 = strData(26)
            .mblnchkNm6Flag = strData(27)
            .mintchkNm6_X = strData(28)
            .mintchkNm6_Y = strData(29)
            .mstrchkNm6 = strData(30)
        End With
    End Sub
    ''' <summary>
    ''' Same field layout and implicit conversions as the check-box records, stored in the radio
    ''' definition array instead.
    ''' </summary>
    Private Sub subラジオボックス定義変換処理(ByVal strData() As String, ByVal intI As Integer)
        With gudtラジオボックス項目Data(intI)
            .mintFlag = strData(1)
            .mstrGbxNm = strData(2)
            .mintLocationX = strData(3)
            .mintLocationY = strData(4)
            .mintSizeWidth = strData(5)
            .mintSizeHeight = strData(6)
            .mblnchkNm1Flag = strData(7)
            .mintchkNm1_X = strData(8)
            .mintchkNm1_Y = strData(9)
            .mstrchkNm1 = strData(10)
            .mblnchkNm2Flag = strData(11)
            .mintchkNm2_X = strData(12)
            .mintchkNm2_Y = strData(13)
            .mstrchkNm2 = strData(14)
            .mblnchkNm3Flag = strData(15)
            .mintchkNm3_X = strData(16)
            .mintchkNm3_Y = strData(17)
            .mstrchkNm3 = strData(18)
            .mblnchkNm4Flag = strData(19)
            .mintchkNm4_X = strData(20)
            .mintchkNm4_Y = strData(21)
            .mstrchkNm4 = strData(22)
            .mblnchkNm5Flag = strData(23)
            .mintchkNm5_X = strData(24)
            .mintchkNm5_Y = strData(25)
            .mstrchkNm5 = strData(26)
            .mblnchkNm6Flag = strData(27)
            .mintchkNm6_X = strData(28)
            .mintchkNm6_Y = strData(29)
            .mstrchkNm6 = strData(30)
        End With
    End Sub
    ''' <summary>
    ''' Field 0 of each record is the "Dummy" placeholder and is skipped. Fields 1 to 18 follow the
    ''' header order Name, Flag, Key, PosX and so on.
    ''' </summary>
    Private Sub sub各項目定義変換処理(ByVal strData() As String, ByVal intI As Integer)
        ' The same implicit conversion applies here. For example, the store record's InitTo
        ' "0000000099999" becomes 99999, and field 17 "部 門 月 間 …" in the title record becomes the
        ' caption used for the window and reports.
        With gudt項目Data(intI)
            .mstrName = strData(1)
            .mintFlag = strData(2)
            .mintKey = strData(3)
            .mintPosX = strData(4)
            .mintPosY = strData(5)
            .mintIndex = strData(6)
            .mintTabStop = strData(7)
            .mintHome = strData(8)
            .mintOrder = strData(9)
            .mintNoteFlag = strData(10)
            .mstrNoteContents = strData(11)
            .mintToTxtFlag = strData(12)
            .mlngInitFrom = strData(13)
            .mlngInitTo = strData(14)
            .mintNnsMaxByte = strData(15)
            .mintCopyFlag = strData(16)
            .mstrMemo1 = strData(17)
            .mstrMemo2 = strData(18)
        End With
    End Sub

    ''' <summary>
    ''' Defines the tables once. gdtbMain is keyed by day index NO. Its Z_ columns take prior-year
    ''' totals, Y_ the budget, M_ running totals for the current month and the unprefixed columns
    ''' single-day values, as filled by subMain_Update and subMain_Update_Day. Each chart table is
    ''' keyed by the formatted date string.
    ''' </summary>
    Private Sub subDataTable_Set()
        Dim pkey(0) As DataColumn

        ' Clear removes rows only, so this runs before any column exists.
        gdtbMain.Clear()

        ' Columns.Add returns the new column, which is stored straight into the key array used for
        ' PrimaryKey. The same pkey array is reused for each later table.
        pkey(0) = gdtbMain.Columns.Add("NO", Type.GetType("System.Int32"))
        gdtbMain.Columns("NO").DefaultValue = 0
        gdtbMain.PrimaryKey = pkey
        gdtbMain.Columns.Add("DATE", Type.GetType("System.Int32"))
        gdtbMain.Columns("DATE").DefaultValue = 0
        gdtbMain.Columns.Add("Z_KOSU", Type.GetType("System.Decimal"))
        gdtbMain.Columns("Z_KOSU").DefaultValue = 0
        gdtbMain.Columns.Add("Y_KOSU", Type.GetType("System.Decimal"))
        gdtbMain.Columns("Y_KOSU").DefaultValue = 0
        gdtbMain.Columns.Add("M_KOSU", Type.GetType("System.Decimal"))
        gdtbMain.Columns("M_KOSU").DefaultValue = 0
        gdtbMain.Columns.Add("KOSU", Type.GetType("System.Decimal"))
        gdtbMain.Columns("KOSU").DefaultValue = 0

        gdtbMain.Columns.Add("Z_URKEI", Type.GetType("System.Decimal"))
        gdtbMain.Columns("Z_URKEI").DefaultValue = 0
        gdtbMain.Columns.Add("Y_URKEI", Type.GetType("System.Decimal"))
        gdtbMain.Columns("Y_URKEI").DefaultValue = 0
        gdtbMain.Columns.Add("M_URKEI", Type.GetType("System.Decimal"))
        gdtbMain.Columns("M_URKEI").DefaultValue = 0
        gdtbMain.Columns.Add("URKEI", Type.GetType("System.Decimal"))
        gdtbMain.Columns("URKEI").DefaultValue = 0

        gdtbMain.Columns.Add("Z_SORI", Type.GetType("System.Decimal"))
        gdtbMain.Columns("Z_SORI").DefaultValue = 0
        gdtbMain.Columns.Add("Y_SORI", Type.GetType("System.Decimal"))
        gdtbMain.Columns("Y_SORI").DefaultValue = 0
        gdtbMain.Columns.Add("M_SORI", Type.GetType("System.Decimal"))
        gdtbMain.Columns("M_SORI").DefaultValue = 0
        gdtbMain.Columns.Add("SORI", Type.GetType("System.Decimal"))
        gdtbMain.Columns("SORI").DefaultValue = 0
        gdtbMain.Columns.Add("Z_SIIRE", Type.GetType("System.Decimal"))
        gdtbMain.Columns("Z_SIIRE").DefaultValue = 0
        gdtbMain.Columns.Add("Y_SIIRE", Type.GetType("System.Decimal"))
        gdtbMain.Columns("Y_SIIRE").DefaultValue = 0
        gdtbMain.Columns.Add("M_SIIRE", Type.GetType("System.Decimal"))
        gdtbMain.Columns("M_SIIRE").DefaultValue = 0
        gdtbMain.Columns.Add("SIIRE", Type.GetType("System.Decimal"))
        gdtbMain.Columns("SIIRE").DefaultValue = 0

        gdtb数量.Clear()
        pkey(0) = gdtb数量.Columns.Add("DATE", Type.GetType("System.String"))
        gdtb数量.Columns("DATE").DefaultValue = ""
        gdtb数量.PrimaryKey = pkey
        gdtb数量.Columns.Add("Z_DATA", Type.GetType("System.Decimal"))
        gdtb数量.Columns("Z_DATA").DefaultValue = 0
        gdtb数量.Columns.Add("Y_DATA", Type.GetType("System.Decimal"))
        gdtb数量.Columns("Y_DATA").DefaultValue = 0
        gdtb数量.Columns.Add("M_DATA", Type.GetType("System.Decimal"))
        gdtb数量.Columns("M_DATA").DefaultValue = 0
        gdtb数量.Columns.Add("DATA", Type.GetType("System.Decimal"))
        gdtb数量.Columns("DATA").DefaultValue = 0
        gdtb数量.Columns.Add("Z_RITU", Type.GetType("System.Decimal"))
        gdtb数量.Columns("Z_RITU").DefaultValue = 0
        gdtb数量.Columns.Add("Y_RITU", Type.GetType("System.Decimal"))
        gdtb数量.Columns("Y_RITU").DefaultValue = 0

        gdtb金額.Clear()
        pkey(0) = gdtb金額.Columns.Add("DATE", Type.GetType("System.String"))
        gdtb金額.Columns("DATE").DefaultValue = ""
        gdtb金額.PrimaryKey = pkey
        gdtb金額.Columns.Add("Z_DATA", Type.GetType("System.Decimal"))
        gdtb金額.Columns("Z_DATA").DefaultValue = 0
        gdtb金額.Columns.Add("Y_DATA", Type.GetType("System.Decimal"))
        gdtb金額.Columns("Y_DATA").DefaultValue = 0
        gdtb金額.Columns.Add("M_DATA", Type.GetType("System.Decimal"))
        gdtb金額.Columns("M_DATA").DefaultValue = 0
        gdtb金額.Columns.Add("DATA", Type.GetType("System.Decimal"))
        gdtb金額.Columns("DATA").DefaultValue = 0
        gdtb金額.Columns.Add("Z_RITU", Type.GetType("System.Decimal"))
        gdtb金額.Columns("Z_RITU").DefaultValue = 0
        gdtb金額.Columns.Add("Y_RITU", Type.GetType("System.Decimal"))
        gdtb金額.Columns("Y_RITU").DefaultValue = 0

        gdtb粗利額.Clear()
        pkey(0) = gdtb粗利額.Columns.Add("DATE", Type.GetType("System.String"))
        gdtb粗利額.Columns("DATE").DefaultValue = ""
        gdtb粗利額.PrimaryKey = pkey
        gdtb粗利額.Columns.Add("Z_DATA", Type.GetType("System.Decimal"))
        gdtb粗利額.Columns("Z_DATA").DefaultValue = 0
        gdtb粗利額.Columns.Add("Y_DATA", Type.GetType("System.Decimal"))
        gdtb粗利額.Columns("Y_DATA").DefaultValue = 0
        gdtb粗利額.Columns.Add("M_DATA", Type.GetType("System.Decimal"))
        gdtb粗利額.Columns("M_DATA").DefaultValue = 0
        gdtb粗利額.Columns.Add("DATA", Type.GetType("System.Decimal"))
        gdtb粗利額.Columns("DATA").DefaultValue = 0
        gdtb粗利額.Columns.Add("Z_RITU", Type.GetType("System.Decimal"))
        gdtb粗利額.Columns("Z_RITU").DefaultValue = 0
        gdtb粗利額.Columns.Add("Y_RITU", Type.GetType("System.Decimal"))
        gdtb粗利額.Columns("Y_RITU").DefaultValue = 0

        gdtb粗利率.Clear()
        pkey(0) = gdtb粗利率.Columns.Add("DATE", Type.GetType("System.String"))
        gdtb粗利率.Columns("DATE").DefaultValue = ""
        gdtb粗利率.PrimaryKey = pkey
        gdtb粗利率.Columns.Add("Z_DATA", Type.GetType("System.Decimal"))
        gdtb粗利率.Columns("Z_DATA").DefaultValue = 0
        gdtb粗利率.Columns.Add("Y_DATA", Type.GetType("System.Decimal"))
        gdtb粗利率.Columns("Y_DATA").DefaultValue = 0
        gdtb粗利率.Columns.Add("M_DATA", Type.GetType("System.Decimal"))
        gdtb粗利率.Columns("M_DATA").DefaultValue = 0
        gdtb粗利率.Columns.Add("DATA", Type.GetType("System.Decimal"))
        gdtb粗利率.Columns("DATA").DefaultValue = 0
        gdtb粗利率.Columns.Add("Z_RITU", Type.GetType("System.Decimal"))
        gdtb粗利率.Columns("Z_RITU").DefaultValue = 0
        gdtb粗利率.Columns.Add("Y_RITU", Type.GetType("System.Decimal"))
        gdtb粗利率.Columns("Y_RITU").DefaultValue = 0

        gdtb仕入.Clear()
        pkey(0) = gdtb仕入.Columns.Add("DATE", Type.GetType("System.String"))
        gdtb仕入.Columns("DATE").DefaultValue = ""
        gdtb仕入.PrimaryKey = pkey
        gdtb仕入.Columns.Add("Z_DATA", Type.GetType("System.Decimal"))
        gdtb仕入.Columns("Z_DATA").DefaultValue = 0
        gdtb仕入.Columns.Add("Y_DATA", Type.GetType("System.Decimal"))
        gdtb仕入.Columns("Y_DATA").DefaultValue = 0
        gdtb仕入.Columns.Add("M_DATA", Type.GetType("System.Decimal"))
        gdtb仕入.Columns("M_DATA").DefaultValue = 0
        gdtb仕入.Columns.Add("DATA", Type.GetType("System.Decimal"))
        gdtb仕入.Columns("DATA").DefaultValue = 0
        gdtb仕入.Columns.Add("Z_RITU", Type.GetType("System.Decimal"))
        gdtb仕入.Columns("Z_RITU").DefaultValue = 0
        gdtb仕入.Columns.Add("Y_RITU", Type.GetType("System.Decimal"))
        gdtb仕入.Columns("Y_RITU").DefaultValue = 0

    End Sub
    ''' <summary>
    ''' Feeds every output row of the last aggregation run into gdtbMain. The type argument tells
    ''' current-year rows (1) from prior-year rows (2).
    ''' </summary>
    Private Sub subdtbData_To_dtbMain_Syori(ByVal intType As Integer)
        Dim intI As Integer
        Dim intL As Integer
        Dim cFrm集計明細 As Frm集計明細.mFrm集計明細

        cFrm集計明細 = gFrm集計明細
        intL = cFrm集計明細.gudtOutTable_1.Rows.Count
        For intI = 0 To intL - 1
            Call subRowData_Syori(intType, cFrm集計明細.gudtOutTable_1.Rows(intI))
        Next
        cFrm集計明細 = Nothing
    End Sub
    ''' <summary>
    ''' Prior-year dates have 10000 added so they land on the same day one year later. For example,
    ''' 20230315 becomes 20240315. Sales, margin and purchase amounts are divided by 1000, while
    ''' quantity is kept as is. Budget fields are read only for current-year rows.
    ''' </summary>
    Private Sub subRowData_Syori(ByVal intTYpe As Integer, ByVal dROW As DataRow)
        Dim intI As Integer
        Dim a(0) As Object


        If intTYpe = 1 Then
            gItemData.intDate = dROW.Item("GDATE")
        Else
            gItemData.intDate = CInt(dROW.Item("GDATE")) + 10000
        End If

        gItemData.decKosu = dROW.Item("URIALL_KOSU")
        gItemData.decUrkei = CDec(dROW.Item("URIALL_URKEI")) / 1000
        gItemData.decSori = CDec(dROW.Item("URIALL_SORI")) / 1000
        gItemData.decSIIRE = CDec(dROW.Item("SIRALL_DKEI")) / 1000

        If intTYpe = 1 Then
            gItemData.decYUrkei = CDec(dROW.Item("YOS_B_URKEI")) / 1000
            gItemData.decYSori = CDec(dROW.Item("YOS_B_SORI")) / 1000
            gItemData.decYSIIRE = CDec(dROW.Item("YOS_B_DKEI")) / 1000
        End If

        ' Every day whose date is on or after the record's date gets the amounts added, which
        ' builds running totals. For example, a record for the 5th adds to day indexes 4 through
        ' the month's end. A shifted 20240229 (stored as 20250229) matches no exact day but still
        ' adds to every later day.
        For intI = 0 To gintMax_date - 1
            If gItemDate(intI).intDate >= gItemData.intDate Then
                gItemData.intNo = intI
                a(0) = gItemData.intNo
                Dim row As DataRow
                ' The key lookup uses the day index, which equals NO in the rows seeded by
                ' subMaina_Table_set. A missing row is skipped.
                row = gdtbMain.Rows.Find(a)
                If row Is Nothing Then
                Else
                    Call subMain_Update(intTYpe, row)
                    ' An exact date match also records the single-day value. For prior-year rows,
                    ' subMain_Update_Day leaves the row unchanged.
                    If gItemData.intDate = gItemDate(intI).intDate Then
                        Call subMain_Update_Day(intTYpe, row)
                    End If
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Adds the current record to the running totals. Type 1 fills the current-month M_ columns and
    ''' the budget Y_ columns, and type 2 fills the prior-year Z_ columns. Any other type changes
    ''' nothing.
    ''' </summary>
    Private Sub subMain_Update(ByVal intType As Integer, ByVal rowFind As DataRow)
        Select Case intType
            Case 1  '今年
                rowFind.Item("M_KOSU") = CDec(rowFind.Item("M_KOSU")) + gItemData.decKosu
                rowFind.Item("M_URKEI") = CDec(rowFind.Item("M_URKEI")) + gItemData.decUrkei
                rowFind.Item("M_SORI") = CDec(rowFind.Item("M_SORI")) + gItemData.decSori
                rowFind.Item("M_SIIRE") = CDec(rowFind.Item("M_SIIRE")) + gItemData.decSIIRE

                rowFind.Item("Y_URKEI") = CDec(rowFind.Item("Y_URKEI")) + gItemData.decYUrkei
                rowFind.Item("Y_SORI") = CDec(rowFind.Item("Y_SORI")) + gItemData.decYSori
                rowFind.Item("Y_SIIRE") = CDec(rowFind.Item("Y_SIIRE")) + gItemData.decYSIIRE
            Case 2  '前年
                rowFind.Item("Z_KOSU") = CDec(rowFind.Item("Z_KOSU")) + gItemData.decKosu
                rowFind.Item("Z_URKEI") = CDec(rowFind.Item("Z_URKEI")) + gItemData.decUrkei
                rowFind.Item("Z_SORI") = CDec(rowFind.Item("Z_SORI")) + gItemData.decSori
                rowFind.Item("Z_SIIRE") = CDec(rowFind.Item("Z_SIIRE")) + gItemData.decSIIRE
        End Select

    End Sub
    ''' <summary>
    ''' Overwrites, rather than adds, the day's own values. It acts only for type 1.
    ''' </summary>
    Private Sub subMain_Update_Day(ByVal intType As Integer, ByVal rowFind As DataRow)
        Select Case intType
            Case 1  '今年
                rowFind.Item("KOSU") = gItemData.decKosu
                rowFind.Item("URKEI") = gItemData.decUrkei
                rowFind.Item("SORI") = gItemData.decSori
                rowFind.Item("SIIRE") = gItemData.decSIIRE
        End Select

    End Sub
    ''' <summary>
    ''' Passes the title and opens the graph form modally. Its function keys come back through
    ''' gFrmプリント範囲_Out while it is open.
    ''' </summary>
    Private Sub subグラフ実行()
        With gFrmグラフ
            .gstrTitleName = gHeaderTitle

            .ShowDialog()
        End With

    End Sub
    ''' <summary>
    ''' Turns each gdtbMain day row into one row in each of the five chart tables.
    ''' </summary>
    Private Sub subデータグラフ分配()
        Dim i As Integer
        Dim intL As Integer

        intL = gdtbMain.Rows.Count
        For i = 0 To intL - 1
            Call subRow_data_Syori(gdtbMain.Rows(i))
        Next
    End Sub
    ''' <summary>
    ''' Copies one day row into gItemData, then writes one row per measure: quantity, sales, gross
    ''' margin, margin rate and purchases. Z_RITU and Y_RITU give the percentage by which DATA
    ''' exceeds Z_DATA or Y_DATA. For example, DATA 120 and Z_DATA 100 give 20. A zero base stores 0
    ''' instead of dividing.
    ''' </summary>
    Private Sub subRow_data_Syori(ByVal dROW As DataRow)
        Dim decWK1 As Decimal
        Dim decWK2 As Decimal
        Dim decWK3 As Decimal
        Dim decWK4 As Decimal
        Dim rowEdit As DataRow

        gItemData.intNo = dROW.Item("NO")
        gItemData.intDate = dROW.Item("DATE")

        gItemData.decKosu = dROW.Item("KOSU")
        gItemData.decUrkei = dROW.Item("URKEI")
        gItemData.decSori = dROW.Item("SORI")
        gItemData.decSIIRE = dROW.Item("SIIRE")
        gItemData.decYUrkei = dROW.Item("Y_URKEI")
        gItemData.decYSori = dROW.Item("Y_SORI")
        gItemData.decYSIIRE = dROW.Item("Y_SIIRE")

        gItemData.decMKosu = dROW.Item("M_KOSU")
        gItemData.decMUrkei = dROW.Item("M_URKEI")
        gItemData.decMSori = dROW.Item("M_SORI")
        gItemData.decMSIIRE = dROW.Item("M_SIIRE")

        gItemData.decZKosu = dROW.Item("Z_KOSU")
        gItemData.decZUrkei = dROW.Item("Z_URKEI")
        gItemData.decZSori = dROW.Item("Z_SORI")
        gItemData.decZSIIRE = dROW.Item("Z_SIIRE")

        '数量
        rowEdit = gdtb数量.NewRow
        ' Format with "0000/00/00" turns 20240305 into "2024/03/05". This string is the table's
        ' primary key, so each day must appear once per run.
        rowEdit.Item("DATE") = Format(gItemData.intDate, "0000/00/00")
        rowEdit.Item("Z_DATA") = gItemData.decZKosu
        rowEdit.Item("Y_DATA") = gItemData.decYKosu
        rowEdit.Item("M_DATA") = gItemData.decMKosu
        rowEdit.Item("DATA") = gItemData.decKosu
        If gItemData.decZKosu = 0 Then
            rowEdit.Item("Z_RITU") = 0
        Else
            rowEdit.Item("Z_RITU") = ((gItemData.decKosu / gItemData.decZKosu) * 100) - 100
        End If
        If gItemData.decYKosu = 0 Then
            rowEdit.Item("Y_RITU") = 0
        Else
            rowEdit.Item("Y_RITU") = ((gItemData.decKosu / gItemData.decYKosu) * 100) - 100
        End If
        gdtb数量.Rows.Add(rowEdit)

        '金額
        rowEdit = gdtb金額.NewRow
        rowEdit.Item("DATE") = Format(gItemData.intDate, "0000/00/00")
        rowEdit.Item("Z_DATA") = gItemData.decZUrkei
        rowEdit.Item("Y_DATA") = gItemData.decYUrkei
        rowEdit.Item("M_DATA") = gItemData.decMUrkei
        rowEdit.Item("DATA") = gItemData.decUrkei
        If gItemData.decZUrkei = 0 Then
            rowEdit.Item("Z_RITU") = 0
        Else
            rowEdit.Item("Z_RITU") = ((gItemData.decUrkei / gItemData.decZUrkei) * 100) - 100
        End If
        If gItemData.decYUrkei = 0 Then
            rowEdit.Item("Y_RITU") = 0
        Else
            rowEdit.Item("Y_RITU") = ((gItemData.decUrkei / gItemData.decYUrkei) * 100) - 100
        End If
        gdtb金額.Rows.Add(rowEdit)

        '粗利額
        rowEdit = gdtb粗利額.NewRow
        rowEdit.Item("DATE") = Format(gItemData.intDate, "0000/00/00")
        rowEdit.Item("Z_DATA") = gItemData.decZSori
        rowEdit.Item("Y_DATA") = gItemData.decYSori
        rowEdit.Item("M_DATA") = gItemData.decMSori
        rowEdit.Item("DATA") = gItemData.decSori

        If gItemData.decZSori = 0 Then
            rowEdit.Item("Z_RITU") = 0
        Else
            rowEdit.Item("Z_RITU") = ((gItemData.decSori / gItemData.decZSori) * 100) - 100
        End If
        If gItemData.decYSori = 0 Then
            rowEdit.Item("Y_RITU") = 0
        Else
            rowEdit.Item("Y_RITU") = ((gItemData.decSori / gItemData.decYSori) * 100) - 100
        End If

        gdtb粗利額.Rows.Add(rowEdit)

        '粗利率
        If gItemData.decZUrkei = 0 Then
            decWK1 = 0
        Else
            decWK1 = (gItemData.decZSori / gItemData.decZUrkei) * 100
        End If
        If gItemData.decYUrkei = 0 Then
            decWK2 = 0
        Else
            decWK2 = (gItemData.decYSori / gItemData.decYUrkei) * 100
        End If
        If gItemData.decMUrkei = 0 Then
            decWK3 = 0
        Else
            decWK3 = (gItemData.decMSori / gItemData.decMUrkei) * 100
        End If
        If gItemData.decUrkei = 0 Then
            decWK4 = 0
        Else
            decWK4 = (gItemData.decSori / gItemData.decUrkei) * 100
        End If

        rowEdit = gdtb粗利率.NewRow
        rowEdit.Item("DATE") = Format(gItemData.intDate, "0000/00/00")
        rowEdit.Item("Z_DATA") = decWK1
        rowEdit.Item("Y_DATA") = decWK2
        rowEdit.Item("M_DATA") = decWK3
        rowEdit.Item("DATA") = decWK4

        ' The rate comparisons use the same formula on the rates themselves. For example, a day
        ' rate of 25 against a prior rate of 20 gives 25.
        If decWK1 = 0 Then
            rowEdit.Item("Z_RITU") = 0
        Else
            rowEdit.Item("Z_RITU") = ((decWK4 / decWK1) * 100) - 100
        End If
        If decWK2 = 0 Then
            rowEdit.Item("Y_RITU") = 0
        Else
            rowEdit.Item("Y_RITU") = ((decWK4 / decWK2) * 100) - 100
        End If
        gdtb粗利率.Rows.Add(rowEdit)

        '仕入
        rowEdit = gdtb仕入.NewRow
        rowEdit.Item("DATE") = Format(gItemData.intDate, "0000/00/00")
        rowEdit.Item("Z_DATA") = gItemData.decZSIIRE
        rowEdit.Item("Y_DATA") = gItemData.decYSIIRE
        rowEdit.Item("M_DATA") = gItemData.decMSIIRE
        rowEdit.Item("DATA") = gItemData.decSIIRE
        If gItemData.decZSIIRE = 0 Then
            rowEdit.Item("Z_RITU") = 0
        Else
            rowEdit.Item("Z_RITU") = ((gItemData.decSIIRE / gItemData.decZSIIRE) * 100) - 100
        End If
        If gItemData.decYSIIRE = 0 Then
            rowEdit.Item("Y_RITU") = 0
        Else
            rowEdit.Item("Y_RITU") = ((gItemData.decSIIRE / gItemData.decYSIIRE) * 100) - 100
        End If
        gdtb仕入.Rows.Add(rowEdit)

    End Sub
    ''' <summary>
    ''' Runs one complete fetch. It sets up the progress display, clears all six tables and derives
    ''' the current-month and prior-year date ranges through gobj日付管理. It seeds one gdtbMain row per
    ''' day, runs both aggregation passes and either reports no data or fills the chart tables.
    ''' </summary>
    Private Sub subデータ取得処理()
        Dim cFrm As Frmプリント範囲.mFrmプリント範囲
        Dim i As Integer
        Dim intBuffer As Integer
        Dim DT1 As Date

        cFrm = gFrmプリント範囲

        '進捗バーフォームのプロパティ設定（中止無し）
        With cFrm
            .CntFP.mcntFPintPbar(0) = 8
            .CntFP.mcntFPintPbar(1) = 1                 '２
            .CntFP.cntsubFP_Disp(6)
            With gobjCommDB
                If .FncGET_MSG(37, 37) = True Then
                    gFrmプリント範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
                End If
            End With
            gFrmプリント範囲.CntFP.cntsubFP_Disp(5)

        End With

        ' Clears rows left from a previous run, so the same key values can be added again.
        gdtbMain.Clear()
        gdtb数量.Clear()
        gdtb金額.Clear()
        gdtb粗利額.Clear()
        gdtb粗利率.Clear()
        gdtb仕入.Clear()

        '処理年月の生成
        Dim ntYM As Integer             'YYYYMM  
        ' The year-month text has its slash removed, is multiplied by 100 and has 1 added. For
        ' example, "2024/03" gives 202403, then 20240301.
        ntYM = (CInt(Replace(gFrmプリント範囲.txt年月From.Text, "/", ""))) * 100 + 1
        DT1 = Format(ntYM, "0000/00/00")
        ' The same first day one year earlier, 20230301 in the example. It is used below to get
        ' the prior-year range.
        intBuffer = Format(DT1.AddYears(-1), "yyyyMMdd")

        ' The month's start and end dates come from Fnc年月範囲取得 using the week-start, fiscal-start
        ' and closing-day settings. A second Fnc日付範囲取得 over that range gives the day count
        ' mint通算日数.
        With gobj日付管理
            .mint週開始 = gintIni週開始曜日
            .mint期首 = gint期首
            .mint締日 = gint締日
            .mintStartDate = ntYM
            .mintEndDate = ntYM
            Call .Fnc日付範囲取得()
            Call .Fnc年月範囲取得()
            gintDate_S = .mintStart月日付
            gintDate_E = .mintEnd月日付
            .mintStartDate = gintDate_S
            .mintEndDate = gintDate_E
            Call .Fnc日付範囲取得()
            gintMax_date = .mint通算日数

            ' ReDim Preserve grows gItemDate by one element for each day. Element i holds the date
            ' gintDate_S plus i days, in yyyyMMdd form, and gdtbMain gets a zero row with NO = i.
            For i = 0 To gintMax_date - 1
                ReDim Preserve gItemDate(i)
                With gItemDate(i)
                    DT1 = Format(gintDate_S, "0000/00/00")
                    .intDate = Format(DT1.AddDays(i), "yyyyMMdd")
                End With
                '件数分
                Call subMaina_Table_set(i, gItemDate(i).intDate)
            Next i

            ' Repeats the month-range step for the prior-year date. The result is used only as the
            ' date filter of the second aggregation pass.
            .mintStartDate = intBuffer
            .mintEndDate = intBuffer
            Call .Fnc日付範囲取得()
            Call .Fnc年月範囲取得()
            gintZDate_S = .mintStart月日付
            gintZDate_E = .mintEnd月日付
        End With

        '取得処理
        mdecRec_Cnt = 0
        Call subﾃﾞｰﾀ取得()

        ' Moves the progress indicator to its last step and then resets it and the message line
        ' before reporting.
        cFrm.CntFP.mcntFPintPbar(1) = 7
        cFrm.CntFP.cntsubFP_Disp(6)
        cFrm.CntFP.mcntFPintPbar(1) = 0
        cFrm.CntFP.cntsubFP_Disp(6)
        cFrm.CntFP.mcntFPstrMsg = ""
        cFrm.CntFP.cntsubFP_Disp(5)
        ' mdecRec_Cnt is the number of records the two queries in subﾃﾞｰﾀ取得 fetched.
        If mdecRec_Cnt = 0 Then
            With gobjCommDB
                If .FncGET_MSG(15, 15) = True Then
                    MsgBox(.mstrMsg_1)
                End If
            End With
            ' Focus goes to the store field when it is enabled, and otherwise to the date field.
            If cFrm.txt店舗From.Enabled = True Then
                cFrm.txt店舗From.Focus()
            Else
                cFrm.txt日付From.Focus()
            End If

            cFrm.CntFP.mcntFPintPbar(1) = 0
            cFrm.CntFP.cntsubFP_Disp(6)
        Else
            Call subデータグラフ分配()
        End If
        cFrm = Nothing
    End Sub
    ''' <summary>
    ''' Seeds a day row with explicit zeros in every measure, so the CDec additions in
    ''' subMain_Update never meet a null value.
    ''' </summary>
    Private Sub subMaina_Table_set(ByVal intI As Integer, ByVal intDate As Integer)
        Dim rowTable As DataRow


        rowTable = gdtbMain.NewRow
        rowTable.Item("NO") = intI
        rowTable.Item("DATE") = intDate
        rowTable.Item("Z_KOSU") = 0
        rowTable.Item("Y_KOSU") = 0
        rowTable.Item("M_KOSU") = 0
        rowTable.Item("KOSU") = 0
        rowTable.Item("Z_URKEI") = 0
        rowTable.Item("Y_URKEI") = 0
        rowTable.Item("M_URKEI") = 0
        rowTable.Item("URKEI") = 0
        rowTable.Item("Z_SORI") = 0
        rowTable.Item("Y_SORI") = 0
        rowTable.Item("M_SORI") = 0
        rowTable.Item("SORI") = 0
        rowTable.Item("Z_SIIRE") = 0
        rowTable.Item("Y_SIIRE") = 0
        rowTable.Item("M_SIIRE") = 0
        rowTable.Item("SIIRE") = 0
        gdtbMain.Rows.Add(rowTable)

    End Sub
    ''' <summary>
    ''' Dispatches a function-key event from the range or graph form. The progress bar and message
    ''' line are reset first. An unknown key number does nothing.
    ''' </summary>
    Private Sub gFrmプリント範囲_Out(ByVal e As Integer)
        Dim cFrmPrintRpt As New mFrmRptPrint
        Dim intRtn As Integer
        Dim cFrm As Frmプリント範囲.mFrmプリント範囲
        Dim FrmSeting As FrmMT2626_設定

        cFrm = gFrmプリント範囲
        With cFrm
            .CntFP.mcntFPintPbar(1) = 0
            .CntFP.cntsubFP_Disp(6)
            .CntFP.mcntFPstrMsg = ""
            .CntFP.cntsubFP_Disp(5)
            Select Case e
                ' Opens the settings form modally and redraws the key bar afterwards.
                Case C_F設定        '2007/02/06
                    FrmSeting = New FrmMT2626_設定
                    Call FrmSeting.ShowDialog()
                    FrmSeting = Nothing

                    cFrm.CntFP.cntsubFP_Disp(1)
                Case C_F終了
                    ' Copies back the operator chosen on the range form, so FormClosed saves it to
                    ' the settings.
                    glngIni担当者 = .glngIni担当者              '2014.10.01
                    .Close()
                    Me.Close()
                Case C_F印刷
                    ' Print and PDF first capture the active window into ScreenImage.bmp.
                    ' gintPrintType then tells mFrmRptPrint which output to produce.
                    Call subScreenImage_Get()
                    gintPrintType = 1
                    With cFrmPrintRpt
                        .ShowDialog()
                        .Dispose()
                    End With
                    cFrmPrintRpt = Nothing
                Case C_F即印刷
                    With gobjCommDB
                        ' A status message is shown on the graph form before the print runs, and
                        ' another after it.
                        If .FncGET_MSG(MSG00024, MSG00024) = True Then     '印刷中止のメッセージ
                            gFrmグラフ.CntFP.mcntFPstrMsg = .mstrMsg_1
                        End If
                    End With
                    gFrmグラフ.CntFP.cntsubFP_Disp(5)
                    gFrmグラフ.CntFP.Refresh()

                    Call subScreenImage_Get()
                    gintPrintType = 2
                    With cFrmPrintRpt
                        .ShowDialog()
                        .Dispose()
                    End With
                    cFrmPrintRpt = Nothing

                    '2017.02.14
                    With gobjCommDB
                        If .FncGET_MSG(MSG00025, MSG00025) = True Then     '印刷中止のメッセージ
                            gFrmグラフ.CntFP.mcntFPstrMsg = .mstrMsg_1
                        End If
                    End With
                    gFrmグラフ.CntFP.cntsubFP_Disp(5)
                    gFrmグラフ.CntFP.Refresh()
                Case C_FＰＤＦ
                    Call subScreenImage_Get()
                    ' The report form opens only when the PDF save step returns 0.
                    intRtn = subPDFFile_Out()
                    If intRtn <> 0 Then
                    Else
                        gintPrintType = 3
                        With cFrmPrintRpt
                            .ShowDialog()
                            .Dispose()
                        End With
                        cFrmPrintRpt = Nothing
                    End If
                Case C_F実行
                    ' The fetch runs only when the range form has no pending input error. The
                    ' graph opens only when at least one aggregated row came back.
                    If fnc実行条件チェック() = False Then
                    Else
                        Call subデータ取得処理()
                        If mdecRec_Cnt <= 0 Then
                        Else
                            Call subグラフ実行()
                        End If
                    End If

            End Select
        End With
        cFrm = Nothing
        e = 0
        Exit Sub
    End Sub
    ''' <summary>
    ''' Returns False, with message 17 shown on the range form, when that form's error flag
    ''' mblnERR_On is set. Otherwise it returns True.
    ''' </summary>
    Private Function fnc実行条件チェック() As Boolean
        Dim cFrm As Frmプリント範囲.mFrmプリント範囲

        fnc実行条件チェック = True
        cFrm = gFrmプリント範囲
        With cFrm
            If .mblnERR_On = True Then
                With gobjCommDB
                    If .FncGET_MSG(17, 17) = True Then
                        gFrmプリント範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
                    End If
                End With
                .CntFP.cntsubFP_Disp(5)
                fnc実行条件チェック = False
                Exit Function
            End If
        End With
        cFrm = Nothing
    End Function
    ''' <summary>
    ''' Alt+Print Screen makes Windows place an image of the active window on the clipboard, and
    ''' SendWait waits for the keystroke to be processed. If the clipboard holds no bitmap, no file
    ''' is written and any earlier image file stays.
    ''' </summary>
    Private Sub subScreenImage_Get()
        Dim bmp As Bitmap
        Dim ic As IDataObject

        SendKeys.SendWait("%{PRTSC}")

        ic = Clipboard.GetDataObject

        If ic.GetDataPresent(DataFormats.Bitmap) Then
            bmp = CType(ic.GetData(DataFormats.Bitmap), Bitmap)

            ' Type 0 saves to the current directory. Other types save under LOCALUSER and the user
            ' ID.
            If gobjCommDB.gintSYS_TYPE = 0 Then
                bmp.Save("ScreenImage.bmp", System.Drawing.Imaging.ImageFormat.Bmp)
            Else    '////区分：V.6.0.0.0 共通処理 Ver1
                'Frmプレビュー印刷VB6.frm	OBJECT	frxReport1
                '　文字列　"ScreenImage.bmp"　を
                '　LOCALUSER\" & gobjCommDB.gstrUSER_ID & "\ScreenImage.bmp"　に変更
                bmp.Save("LOCALUSER\" & gobjCommDB.gstrUSER_ID & "\ScreenImage.bmp", System.Drawing.Imaging.ImageFormat.Bmp)
            End If
            bmp.Dispose()

        End If
    End Sub
    ''' <summary>
    ''' Prepares the shared filter parameters on the aggregation form before each pass. The form
    ''' runs minimised on table 1 with an index hint. The date filter is always on. Each enabled
    ''' item adds a From–To range unless it spans the whole field. For example, store 0 to 99999
    ''' adds no store filter.
    ''' </summary>
    Private Sub sub集計明細_共通項目作成()
        Dim clsT As Frm集計明細.mFrm集計明細

        clsT = gFrm集計明細
        With clsT
            Call .subPara_new()

            ' クラスに設定
            .gintDataTableNo = C_DataTable_1

            ' 項目チェック処理を行わない。
            .gintBaraType = C_JIKOUMOKU_OFF

            ' 集計中は画面を表示しない
            .gblnFrmDisp = True

            .gintTanaDate = 0

            '非表示
            .WindowState = FormWindowState.Minimized

            ' An Oracle-style optimizer hint placed into parameter slot 4.
            .gParaヒント(4).strHinto = " /*+ INDEX(urtzm urtzm_idx_1) */ "

            '2009/12/25
            '店舗
            If gudt項目Data(C_店舗).mintFlag = C_入力可 Then
                ' A fixed processing store other than 99999 limits the run to that one store,
                ' whatever the screen shows.
                If gintIni処理店舗 <> 99999 Then
                    .gPara基本(COMMANDNO03).blnWhereFlag = True                                               '店舗
                    .gPara基本(COMMANDNO03).lngFrom = gintIni処理店舗
                    .gPara基本(COMMANDNO03).lngTo = gintIni処理店舗
                Else
                    ' CLng on these text boxes raises InvalidCastException for empty or
                    ' non-numeric text.
                    If CLng(gFrmプリント範囲.txt店舗From.Text) = 0 And CLng(gFrmプリント範囲.txt店舗To.Text) >= 99999 Then
                        .gPara基本(COMMANDNO03).blnWhereFlag = False                    '店舗
                    Else
                        .gPara基本(COMMANDNO03).blnWhereFlag = True                     '店舗
                        .gPara基本(COMMANDNO03).lngFrom = CLng(gFrmプリント範囲.txt店舗From.Text)
                        .gPara基本(COMMANDNO03).lngTo = CLng(gFrmプリント範囲.txt店舗To.Text)
                    End If
                End If
            End If

            .gPara基本(COMMANDNO01).blnWhereFlag = True                                               '基準日付の期首からの月次が設定される（その中身は日付で抽出される）

            '大分類
            If gudt項目Data(C_大分).mintFlag = C_入力可 Then
                If CLng(gFrmプリント範囲.txt大分類From.Text) = 0 And CLng(gFrmプリント範囲.txt大分類To.Text) >= 9999 Then
                Else
                    .gPara基本(COMMANDNO04).blnWhereFlag = True                                                   '大分類
                    .gPara基本(COMMANDNO04).lngFrom = CLng(gFrmプリント範囲.txt大分類From.Text)
                    .gPara基本(COMMANDNO04).lngTo = CLng(gFrmプリント範囲.txt大分類To.Text)
                End If
            End If

            '分類
            If gudt項目Data(C_分類).mintFlag = C_入力可 Then
                If CLng(gFrmプリント範囲.txt分類From.Text) = 0 And CLng(gFrmプリント範囲.txt分類To.Text) >= 9999 Then
                Else
                    .gPara基本(COMMANDNO05).blnWhereFlag = True                                                   '分類
                    .gPara基本(COMMANDNO05).lngFrom = CLng(gFrmプリント範囲.txt分類From.Text)
                    .gPara基本(COMMANDNO05).lngTo = CLng(gFrmプリント範囲.txt分類To.Text)
                End If
            End If

            '部門
            If gudt項目Data(C_部門).mintFlag = C_入力可 Then
                If CLng(gFrmプリント範囲.txt部門From.Text) = 0 And CLng(gFrmプリント範囲.txt部門To.Text) >= 9999 Then
                Else
                    .gPara基本(COMMANDNO06).blnWhereFlag = True                                                   '部門
                    .gPara基本(COMMANDNO06).lngFrom = CLng(gFrmプリント範囲.txt部門From.Text)
                    .gPara基本(COMMANDNO06).lngTo = CLng(gFrmプリント範囲.txt部門To.Text)
                End If
            End If

            '仕入れ先
            If gudt項目Data(C_仕入先).mintFlag = C_入力可 Then
                If CLng(gFrmプリント範囲.txt仕入先From.Text) = 0 And CLng(gFrmプリント範囲.txt仕入先To.Text) >= 999999 Then
                Else
                    .gPara基本(COMMANDNO07).blnWhereFlag = True                                                   '仕入れ
                    .gPara基本(COMMANDNO07).lngFrom = CLng(gFrmプリント範囲.txt仕入先From.Text)
                    .gPara基本(COMMANDNO07).lngTo = CLng(gFrmプリント範囲.txt仕入先To.Text)
                End If
            End If

            'メーカー
            If gudt項目Data(C_メーカー).mintFlag = C_入力可 Then
                If CLng(gFrmプリント範囲.txtメーカーFrom.Text) = 0 And CLng(gFrmプリント範囲.txtメーカーTo.Text) >= 999999999 Then
                Else
                    .gPara基本(COMMANDNO08).blnWhereFlag = True                                                   'メーカー
                    .gPara基本(COMMANDNO08).lngFrom = CLng(gFrmプリント範囲.txtメーカーFrom.Text)
                    .gPara基本(COMMANDNO08).lngTo = CLng(gFrmプリント範囲.txtメーカーTo.Text)
                End If
            End If

            'クラス
            If gudt項目Data(C_クラス).mintFlag = C_入力可 Then
                If CLng(gFrmプリント範囲.txtクラスFrom.Text) = 0 And CLng(gFrmプリント範囲.txtクラスTo.Text) >= 9999 Then
                Else
                    .gPara基本(COMMANDNO09).blnWhereFlag = True                                                   'クラス
                    .gPara基本(COMMANDNO09).lngFrom = CLng(gFrmプリント範囲.txtクラスFrom.Text)
                    .gPara基本(COMMANDNO09).lngTo = CLng(gFrmプリント範囲.txtクラスTo.Text)
                End If
            End If

            '商品
            If gudt項目Data(C_商品).mintFlag = C_入力可 Then
                If CLng(gFrmプリント範囲.txt商品From.Text) = 0 And CLng(gFrmプリント範囲.txt商品To.Text) >= 9999999999999 Then
                Else
                    .gPara基本(COMMANDNO10).blnWhereFlag = True                                                   '商品
                    .gPara基本(COMMANDNO10).lngFrom = CLng(gFrmプリント範囲.txt商品From.Text)
                    .gPara基本(COMMANDNO10).lngTo = CLng(gFrmプリント範囲.txt商品To.Text)
                End If
            End If

            '担当者
            If gudt項目Data(C_担当者).mintFlag = C_入力可 Then
                If CLng(gFrmプリント範囲.txt担当者From.Text) = 0 And CLng(gFrmプリント範囲.txt担当者To.Text) >= 9999999999999 Then
                Else
                    .gPara基本(COMMANDNO11).blnWhereFlag = True                                                   '担当者
                    .gPara基本(COMMANDNO11).lngFrom = CLng(gFrmプリント範囲.txt担当者From.Text)
                    .gPara基本(COMMANDNO11).lngTo = CLng(gFrmプリント範囲.txt担当者To.Text)
                End If
            End If

            '得意先
            If gudt項目Data(C_得意先).mintFlag = C_入力可 Then
                If CLng(gFrmプリント範囲.txt得意先From.Text) = 0 And CLng(gFrmプリント範囲.txt得意先To.Text) >= 9999999999999 Then
                Else
                    .gPara基本(COMMANDNO12).blnWhereFlag = True                                                   '得意先
                    .gPara基本(COMMANDNO12).lngFrom = CLng(gFrmプリント範囲.txt得意先From.Text)
                    .gPara基本(COMMANDNO12).lngTo = CLng(gFrmプリント範囲.txt得意先To.Text)
                End If
            End If

            '委託
            If gudt項目Data(C_委託).mintFlag = C_入力可 Then
                ' For this item the whole-range test uses an exact upper value instead of >=.
                If CLng(gFrmプリント範囲.txt委託From.Text) = 0 And CLng(gFrmプリント範囲.txt委託To.Text) = 999999999 Then
                Else
                    .gPara基本(COMMANDNO19).blnWhereFlag = True                                                   '委託
                    .gPara基本(COMMANDNO19).lngFrom = CLng(gFrmプリント範囲.txt委託From.Text)
                    .gPara基本(COMMANDNO19).lngTo = CLng(gFrmプリント範囲.txt委託To.Text)
                End If
            End If

            'レポート
            If gudt項目Data(C_レポート).mintFlag = C_入力可 Then
                If CLng(gFrmプリント範囲.txtレポートFrom.Text) = 0 And CLng(gFrmプリント範囲.txtレポートTo.Text) >= 9999 Then
                Else
                    .gPara基本(COMMANDNO15).blnWhereFlag = True                                                   'レポート
                    .gPara基本(COMMANDNO15).lngFrom = CLng(gFrmプリント範囲.txtレポートFrom.Text)
                    .gPara基本(COMMANDNO15).lngTo = CLng(gFrmプリント範囲.txtレポートTo.Text)
                End If
            End If

            'レジ
            If gudt項目Data(C_レジ).mintFlag = C_入力可 Then
                If CLng(gFrmプリント範囲.txtレジFrom.Text) = 0 And CLng(gFrmプリント範囲.txtレジTo.Text) >= 9999 Then
                Else
                    .gPara基本(COMMANDNO20).blnWhereFlag = True                                                   'レジ
                    .gPara基本(COMMANDNO20).lngFrom = CLng(gFrmプリント範囲.txtレジFrom.Text)
                    .gPara基本(COMMANDNO20).lngTo = CLng(gFrmプリント範囲.txtレジTo.Text)
                End If
            End If

        End With
        clsT = Nothing
    End Sub

    'ＰＤＦ書出し
    Private Function subPDFFile_Out() As Integer
        Dim strCSV_File As String
        Dim intRtn As Integer

        gobjCommDB.mstrCSV_Write_Title = Replace(Replace(gHeaderTitle, "　", ""), " ", "") & "ＰＤＦ書出し"
        gobjCommDB.mstrCSV_Write_Path = gstrIniPDF_PATH
        gobjCommDB.mstrCSV_Write_Name = Replace(Replace(gHeaderTitle, "　", ""), " ", "") & "_" & gstrPGMID & ".PDF" 'デフォルトファイル名設定
        gobjCommDB.mstrCSV_Write_Filter = "PDFファイル(*.pdf)|*.PDF"
        gobjCommDB.mstrCSV_Write_Filter_Chk = ".PDF"
        gobjCommDB.pfcCSV_Write_Main()
        strCSV_File = gobjCommDB.mstrCSV_Write_File_Name

        intRtn = gobjCommDB.mintCSV_Write_Status
        If intRtn = 0 Then
            'ヘルプメッセージ
            With gobjCommDB
                If .FncGET_MSG(MSG00029, MSG00029) = True Then
                    gFrmプリント範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
                End If
            End With
            gFrmプリント範囲.CntFP.cntsubFP_Disp(5)
            '>>>2015.02.12
        ElseIf intRtn = 1 Then      ' ファイルが使用中かチェック
            With gobjCommDB
                If .FncGET_MSG(MSG00021, MSG00021) = True Then
                    gFrmプリント範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
                End If
            End With
            gFrmプリント範囲.CntFP.cntsubFP_Disp(5)
            '<<<2015.02.12
        ElseIf intRtn = 2 Then      ' フォルダ有無チェック
            With gobjCommDB
                If .FncGET_MSG(MSG00023, MSG00023) = True Then
                    gFrmプリント範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
                End If
            End With
            gFrmプリント範囲.CntFP.cntsubFP_Disp(5)
        Else
            With gobjCommDB
                If .FncGET_MSG(MSG00020, MSG00020) = True Then
                    gFrmプリント範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
                End If
            End With
            gFrmプリント範囲.CntFP.cntsubFP_Disp(5)
        End If

        Return intRtn
    End Function
    ''' <summary>
    ''' Runs two aggregation passes through the modal gFrm集計明細: first the current month with
    ''' department, budget and margin data, then the prior-year range without the department item.
    ''' Each pass's output table is folded into gdtbMain before the next pass, because both passes
    ''' return their rows in the same gudtOutTable_1.
    ''' </summary>
    Public Sub subﾃﾞｰﾀ取得()
        Dim cFrm As Frmプリント範囲.mFrmプリント範囲
        Dim cFrmChild As Frm集計明細.mFrm集計明細

        cFrm = gFrmプリント範囲

        ' Rebuilds the common filters before this pass. It is called again before the second pass
        ' so both start from the same filter setup.
        Call sub集計明細_共通項目作成()

        With cFrm
            .CntFP.mcntFPintPbar(1) = 2
            .CntFP.cntsubFP_Disp(6)
        End With

        cFrmChild = gFrm集計明細
        With cFrmChild
            .gPara基本(COMMANDNO01).lngFrom = gintDate_S
            .gPara基本(COMMANDNO01).lngTo = gintDate_E
            .gPara基本(COMMANDNO01).intGroup = 0

            .gPara取得(COMMANDNO27).blnGetFlag = True           '部門
            .gPara取得(COMMANDNO51).blnGetFlag = True           '予算
            .gPara取得(COMMANDNO53).blnGetFlag = True           '粗利 2015.12.15 62->53
            .gPara明細(COMMANDNO01).blnGetFlag = True           '売上数量
            .gPara明細(COMMANDNO02).blnGetFlag = True           '粗売上客数
            .gPara明細(COMMANDNO04).blnGetFlag = True           '売上金額
            .gPara明細(COMMANDNO07).blnGetFlag = True           '値引き


            ' The aggregation runs inside the modal dialog, and its rows are counted once it
            ' closes.
            .ShowDialog()
            mdecRec_Cnt = mdecRec_Cnt + .gudtOutTable_1.Rows.Count
        End With
        cFrmChild = Nothing

        '今期
        Call subdtbData_To_dtbMain_Syori(1)

        cFrm.CntFP.mcntFPintPbar(1) = 3
        cFrm.CntFP.cntsubFP_Disp(6)

        Call sub集計明細_共通項目作成()
        cFrm.CntFP.mcntFPintPbar(1) = 4
        cFrm.CntFP.cntsubFP_Disp(6)

        cFrmChild = gFrm集計明細
        With cFrmChild
            ' Only the date range changes for the second pass. Its rows are shifted forward one
            ' year in subRowData_Syori.
            .gPara基本(COMMANDNO01).lngFrom = gintZDate_S
            .gPara基本(COMMANDNO01).lngTo = gintZDate_E
            .gPara基本(COMMANDNO01).intGroup = 0

            .gPara取得(COMMANDNO51).blnGetFlag = True           '予算
            .gPara取得(COMMANDNO53).blnGetFlag = True           '粗利 2015.12.15 62->53
            .gPara明細(COMMANDNO01).blnGetFlag = True           '売上数量
            .gPara明細(COMMANDNO02).blnGetFlag = True           '粗売上客数
            .gPara明細(COMMANDNO04).blnGetFlag = True           '売上金額
            .gPara明細(COMMANDNO07).blnGetFlag = True           '値引き


            .ShowDialog()
            mdecRec_Cnt = mdecRec_Cnt + .gudtOutTable_1.Rows.Count
        End With
        cFrmChild = Nothing

        '前期
        Call subdtbData_To_dtbMain_Syori(2)

        cFrm.CntFP.mcntFPintPbar(1) = 5
        cFrm.CntFP.cntsubFP_Disp(6)

        cFrm = Nothing
    End Sub

End Class
