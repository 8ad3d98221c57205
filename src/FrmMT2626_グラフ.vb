' Shows five line charts (quantity, amount, gross profit amount, gross profit rate and purchases),
' each drawn from a global DataTable, under a header that mirrors the range conditions entered on
' gFrmプリント範囲. On Shown the form sets up the function-key bar and copies those conditions. It then
' runs each chart's _New routine, which sets the shared row-range fields and at once calls its
' display routine, which reads them. Because the fields are shared, each _New/display pair must
' finish before the next one starts. F1 closes the form, while F5, F6 and F7 are handed back to
' the owner through Frmプリント範囲_Out.
Imports System.Data.OracleClient

Public Class FrmMT2626_グラフ

#Region " 変数宣言 "
    Public mstrPGMID As String = "FrmMT2626_グラフ"
    Public gstrTitleName As String
    ''' <summary>
    ''' Row count of the table being charted at the moment; each _New overwrites it and its display
    ''' routine divides by it, so it holds only within one pair.
    ''' </summary>
    Private mintMax_Row As Integer          ' 配列数取得
    Private mintI As Integer
    Private mintJ As Integer
    Private mdRow As DataRow                ' データ行   
    ''' <summary>
    ''' mintStart and mintEND are the first and last 0-based DataTable row indexes to plot; every
    ''' _New sets them to 0 and Count - 1.
    ''' </summary>
    Private mintStart As Integer                ' スタート
    Private mintEND As Integer     ' 終わり


    '==============================
    ' 折れ線目盛り点
    '==============================
    Private mintX_Line_1 As Integer         ' 折れ線点　Ｘ軸
    ''' <summary>
    ''' mintX_Line_1 to _4 hold the number of plotted points, used as RowCount of the quantity,
    ''' amount, gross profit amount and gross profit rate charts; mintX_Line_2 is set again by
    ''' subグラフ仕入_New for the purchase chart.
    ''' </summary>
    Private mintX_Line_2 As Integer         ' 折れ線点　Ｙ軸
    Private mintX_Line_3 As Integer         ' 折れ線点　Ｙ軸
    Private mintX_Line_4 As Integer         ' 折れ線点　Ｙ軸

    ''' <summary>
    ''' Raised with the function-key number (5, 6 or 7) so whichever object subscribes decides what
    ''' to do with it.
    ''' </summary>
    Public Event Frmプリント範囲_Out(ByVal e As Integer) 'Ｆキークリック時に{Ｆキー番号}を渡す
    Private FKey(24) As Boolean

    ''' <summary>
    ''' Function-key numbers as delivered by CntFP: F1 is 1 up to F12 as 12, matching the mapping in
    ''' the KeyDown handler.
    ''' </summary>
    Private Const C_F終了 As Integer = 1
    Private Const C_F中止 As Integer = 3
    Private Const C_F印刷 As Integer = 5
    Private Const C_F即印刷 As Integer = 6
    Private Const C_FＰＤＦ As Integer = 7
    Private Const C_F実行 As Integer = 12

#End Region

#Region " Windows のフォーム デザイナで生成されたコード "

    Private Sub FrmMT2626_グラフ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Owner drawing makes the tab control call TabCon_Draw for each tab header; the handler is
        ' attached here rather than with Handles.
        TabCon.DrawMode = TabDrawMode.OwnerDrawFixed
        AddHandler TabCon.DrawItem, AddressOf TabCon_Draw

    End Sub

    Private Sub FrmMT2626_グラフ_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        'FunctionKey初期化
        CntFP.mcntFP_Init()
        txtTitle.Text = gstrTitleName


        'FunctionKey表示文字設定
        CntFP.mcntFPintF_FUNC(0) = True
        ' Each enabled key gets a caption (L_NAME), button text (B_NAME) and back and fore
        ' colours, indexed by the key number from the constants above.
        CntFP.mcntFPintF_FUNC(C_F終了) = True
        CntFP.mcntFPstrL_NAME(C_F終了) = "F1"
        CntFP.mcntFPstrB_NAME(C_F終了) = "戻る"
        CntFP.mcntFPcolBColor(C_F終了) = Color.LightCoral
        CntFP.mcntFPcolFColor(C_F終了) = Color.Black

        CntFP.mcntFPintF_FUNC(C_F印刷) = True
        CntFP.mcntFPstrL_NAME(C_F印刷) = "F5"
        CntFP.mcntFPstrB_NAME(C_F印刷) = "表示"
        CntFP.mcntFPcolBColor(C_F印刷) = gcolB表示
        CntFP.mcntFPcolFColor(C_F印刷) = gcolF表示

        CntFP.mcntFPintF_FUNC(C_F即印刷) = True
        CntFP.mcntFPstrL_NAME(C_F即印刷) = "F6"
        CntFP.mcntFPstrB_NAME(C_F即印刷) = "即印字"
        CntFP.mcntFPcolBColor(C_F即印刷) = gcolB即印字
        CntFP.mcntFPcolFColor(C_F即印刷) = gcolF即印字

        CntFP.mcntFPintF_FUNC(C_FＰＤＦ) = True
        CntFP.mcntFPstrL_NAME(C_FＰＤＦ) = "F7"
        CntFP.mcntFPstrB_NAME(C_FＰＤＦ) = "ＰＤＦ"
        CntFP.mcntFPcolBColor(C_FＰＤＦ) = gcolBＰＤＦ
        CntFP.mcntFPcolFColor(C_FＰＤＦ) = gcolFＰＤＦ

        Dim intIndex As Integer

        'ファンクション動作テスト
        For intIndex = 1 To 24
            ' Keeps a local copy of which of the 24 keys are enabled after setup.
            FKey(intIndex) = CntFP.mcntFPintF_FUNC(intIndex)
        Next

        CntFP.cntsubFP_Disp(1)
        '画面項目表示
        sub画面項目表示()

        '下代表示判定
        If gintIni下代表示 = 0 Then
            ' When gintIni下代表示 is 0 TabPage5 is removed; all five charts below are still built
            ' either way.
            TabCon.TabPages.Remove(TabPage5)
        End If

        ' Order matters: 金額 must run before 仕入, since both use mintX_Line_2. Each call also draws
        ' its chart fully before the next one changes the shared row fields. An empty table makes
        ' Rows(mintEND) index -1, which throws.
        subグラフ数量_New()
        subグラフ金額_New()
        subグラフ粗利額_New()
        subグラフ粗利率_New()
        subグラフ仕入_New()
        ' Index 1 is the second page in the current order, so that tab opens first.
        TabCon.SelectTab(1)
        ' Log line: program id, the header title with full-width and half-width spaces stripped
        ' plus 表示, and the staff code from the range form with at least one digit.
        gobjCommDB.psbログ出力(mstrPGMID & "," & Replace(Replace(gHeaderTitle, "　", ""), " ", "") & "表示,担当者 : " & Format(gFrmプリント範囲.glngIni担当者, "####0"))

    End Sub

    Private Sub FrmMT2626_グラフ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Keys.F1 to F12 are consecutive values, so F1 maps to 1 and F12 to 12; other keys are
        ' ignored.
        If (e.KeyCode >= System.Windows.Forms.Keys.F1) And (e.KeyCode <= System.Windows.Forms.Keys.F12) Then
            CntFP.cntFkey_Down_Chk(e.KeyCode - Keys.F1 + 1)
        End If

    End Sub

    Private Sub CntFP_cntFkey_Down(ByVal e As Integer) Handles CntFP.cntFkey_Down
        'イベント呼び出し元へ返す（イベント呼び出し元は、親Formとは決まっていないので。）
        Select Case e
            ' Any other key number falls through with no action.
            Case C_F終了
                Me.Close()
            Case C_F印刷
                RaiseEvent Frmプリント範囲_Out(C_F印刷)
            Case C_F即印刷
                RaiseEvent Frmプリント範囲_Out(C_F即印刷)
            Case C_FＰＤＦ
                RaiseEvent Frmプリント範囲_Out(C_FＰＤＦ)
        End Select
        e = 0

    End Sub
#End Region

    Private Sub sub画面項目表示()

        With gFrmプリント範囲
            ' Captions are copied with * marks removed, and values and names as they stand;
            ' gFrmプリント範囲 must already exist when this runs.
            Me.lblMonth.Text = Replace(.lbl年月.Text, "*", "")
            Me.txtMonth.Text = .txt年月From.Text
            Me.lblDate.Text = Replace(.lbl日付.Text, "*", "")
            Me.txtDateFrom.Text = .txt日付From.Text
            ' The date range always shows its To side, unlike the other ranges.
            Me.lblDateKara.Visible = True
            Me.txtDateTo.Visible = True
            Me.txtDateTo.Text = .txt日付To.Text

            Me.lblTenpo.Text = Replace(.lbl店舗.Text, "*", "")
            Me.txtTenpofrom.Text = .txt店舗From.Text
            Me.lblTenpofrom.Text = .lbl店舗NmFrom.Text
            ' The store To-side controls are hidden when the source form hides its To box;
            ' otherwise its value and name are copied and visibility stays as designed.
            If .txt店舗To.Visible = False Then
                Me.lblTenpokara.Visible = False
                Me.txtTenpoTo.Visible = False
                Me.lblTenpoTo.Visible = False
            Else
                Me.txtTenpoTo.Text = .txt店舗To.Text
                Me.lblTenpoTo.Text = .lbl店舗NmTo.Text
            End If
            ' For major class and class, the caption and From controls follow the source form's
            ' visibility. The To side is only ever hidden here, never shown, so otherwise it keeps
            ' the designer setting. Text is copied even into hidden controls.
            Me.lblDbnri.Visible = .lbl大分類.Visible
            Me.txtDbnriFrom.Visible = .txt大分類From.Visible
            Me.lblDbnriFrom.Visible = .lbl大分類NmFrom.Visible
            If .txt大分類To.Visible = False Then
                Me.lblDbnriKara.Visible = False
                Me.txtDbnriTo.Visible = False
                Me.lblDbnriTo.Visible = False
            End If

            Me.lblDbnri.Text = Replace(.lbl大分類.Text, "*", "")
            Me.txtDbnriFrom.Text = .txt大分類From.Text
            Me.lblDbnriFrom.Text = .lbl大分類NmFrom.Text
            Me.txtDbnriTo.Text = .txt大分類To.Text
            Me.lblDbnriTo.Text = .lbl大分類NmTo.Text
            Me.lblBunri.Visible = .lbl分類.Visible
            Me.txtBunriFrom.Visible = .txt分類From.Visible
            Me.lblBunriFrom.Visible = .lbl分類NmFrom.Visible
            If .txt分類To.Visible = False Then
                Me.lblBunriKara.Visible = False
                Me.txtBunriTo.Visible = False
                Me.lblBunriTo.Visible = False
            End If

            Me.lblBunri.Text = Replace(.lbl分類.Text, "*", "")
            Me.txtBunriFrom.Text = .txt分類From.Text
            Me.lblBunriFrom.Text = .lbl分類NmFrom.Text
            Me.txtBunriTo.Text = .txt分類To.Text
            Me.lblBunriTo.Text = .lbl分類NmTo.Text
            ' Department copies no visibility for its caption or From box; only the To side is
            ' hidden, when the source hides it.
            If .txt部門To.Visible = False Then
                Me.lblBumonKara.Visible = False
                Me.txtBumonTo.Visible = False
                Me.lblBumonTo.Visible = False
            End If

            Me.lblBumon.Text = Replace(.lbl部門.Text, "*", "")
            Me.txtBumonFrom.Text = .txt部門From.Text
            Me.lblBumonFrom.Text = .lbl部門NmFrom.Text
            Me.txtBumonTo.Text = .txt部門To.Text
            Me.lblBumonTo.Text = .lbl部門NmTo.Text
        End With


    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        '----------------------------------------------------------------------
        'タイマーイベント処理
        ' 処理概要：システムタイマにて、日付表示
        '----------------------------------------------------------------------

        Dim dt As Date
        dt = Now
        ' F gives the current culture's full date and long time pattern.
        txtDateTime.Text = dt.ToString("F")
    End Sub


    ''' <summary>
    ''' Paints one tab header with centered text: red on a transparent fill when selected, gray on
    ''' white otherwise.
    ''' </summary>
    Private Sub TabCon_Draw( _
     ByVal sender As Object, ByVal e As DrawItemEventArgs)
        Dim textBrush As System.Drawing.Brush
        Dim forb As Brush

        '描画先のTabControlを取得
        Dim tab As TabControl = DirectCast(sender, TabControl)
        'TabPageのTextを取得
        Dim txt As String = tab.TabPages(e.Index).Text


        'Rectangleオブジェクトで、文字を描画する位置を指定
        Dim sf As New StringFormat()
        Dim rect As Rectangle = New Rectangle(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)

        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center

        '選択されているか調べ、それに応じて描画する色を決定
        '背景色を描き直す
        If e.State = DrawItemState.Selected Then
            'タブが選択されている時の処理
            textBrush = Brushes.Red
            forb = Brushes.Transparent
        Else
            textBrush = Brushes.Gray
            forb = Brushes.White
        End If

        ' e.State is compared for equality, so the red style applies only when Selected is the
        ' sole flag set; any combination takes the gray branch. A transparent fill paints nothing
        ' and leaves the existing background.
        e.Graphics.FillRectangle(forb, e.Bounds)

        'TabPageのTextを描画
        e.Graphics.DrawString(txt, e.Font, textBrush, rect, sf)
    End Sub


    ''' <summary>
    ''' Prepares the purchase chart from gdtb仕入: sets the shared range fields and puts the point
    ''' count in mintX_Line_2, takes the totals from the last row, then calls subグラフ仕入表示. The With
    ''' block targets MSChart2, while the drawing goes to MSChart5.
    ''' </summary>
    Private Sub subグラフ仕入_New()
        Dim r As DataRow
        Dim intZSum As Integer
        Dim intYSum As Integer


        With MSChart2

            mintMax_Row = gdtb仕入.Rows.Count
            ' データ件数が計算出来ます。
            .ColumnCount = 4                                       ' 折れ線の数

            mintStart = 0
            mintEND = mintMax_Row - 1
            ' 折れ点の数
            mintX_Line_2 = mintEND - mintStart + 1                     ' X軸の座標

            ' The last row supplies the Z_DATA and Y_DATA totals that the pace lines climb to.
            r = gdtb仕入.Rows(mintEND)
            intZSum = CType(r.Item("Z_DATA"), Integer)                  ' 総合計
            intYSum = CType(r.Item("Y_DATA"), Integer)                  ' 総合計

            '表示処理
            subグラフ仕入表示(intZSum, intYSum)


        End With
    End Sub
    ''' <summary>
    ''' Writes one chart row per DataTable row, labelled with DATE: column 1 is M_DATA, columns 2
    ''' and 3 are straight pace lines toward the Z and Y totals, and column 4 is DATA.
    ''' </summary>
    Private Sub subグラフ仕入表示(ByVal intZSum As Integer, ByVal intYSum As Integer)
        Dim r As DataRow
        Dim i As Integer
        Dim int線引 As Integer

        With MSChart5
            .RowCount = mintX_Line_2

            .ColumnCount = 4

            int線引 = 0
            ' Chart rows are numbered from 1 and DataTable rows from 0, so int線引 runs one ahead of
            ' i.
            For i = mintStart To mintEND
                int線引 = int線引 + 1
                r = gdtb仕入.Rows(i)
                .DataGrid.RowLabel(int線引, 1) = CType(r.Item("DATE"), String)
                ' Setting Row and then Column picks the cell that the next Data assignment fills.
                .Row = int線引      ' 出力行

                ' 月計点（Ｙ軸）
                .Column = 1
                ' CType to Integer throws if the cell is DBNull.
                .Data = Format(CType(r.Item("M_DATA"), Integer), "#####")

                ' 加工日累計点（Ｙ軸）
                .Column = 2
                ' Spreads the total from the last row evenly across the rows, giving a straight
                ' pace line: a total of 3000 over 30 rows puts row 10 at 3000 * 10 / 30 = 1000.
                ' The product is taken in Long before dividing, so a large total does not overflow.
                .Data = Format((CLng(intZSum) * int線引) / mintMax_Row, "####")

                ' 加工日累計点（Ｙ軸）
                .Column = 3
                ' Same pace line for the Y total: with 31 rows and a total of 9300, row 1 gives
                ' 300 and row 31 reaches 9300.
                .Data = Format((CLng(intYSum) * int線引) / mintMax_Row, "####")

                ' 加工日累計点（Ｙ軸）
                .Column = 4
                .Data = Format(CType(r.Item("DATA"), Integer), "#####")
            Next

        End With

    End Sub
    ''' <summary>
    ''' Prepares the quantity chart MSChart1 from gdtb数量 the same way, with its point count in
    ''' mintX_Line_1.
    ''' </summary>
    Private Sub subグラフ数量_New()
        Dim r As DataRow
        Dim intZSum As Integer
        Dim intYSum As Integer

        With MSChart1

            mintMax_Row = gdtb数量.Rows.Count
            ' データ件数が計算出来ます。

            .ColumnCount = 4                                       ' 折れ線の数

            mintStart = 0
            mintEND = mintMax_Row - 1
            ' 折れ点の数
            mintX_Line_1 = mintEND - mintStart + 1                     ' X軸の座標

            r = gdtb数量.Rows(mintEND)
            intZSum = CType(r.Item("Z_DATA"), Integer)                  ' 総合計
            intYSum = CType(r.Item("Y_DATA"), Integer)                  ' 総合計

            '表示処理
            subグラフ数量表示(intZSum, intYSum)


        End With

    End Sub

    ''' <summary>
    ''' Like the amount display, but column 3 is a constant 0, so only the Z total gets a pace line;
    ''' the column count comes from the 4 set in _New.
    ''' </summary>
    Private Sub subグラフ数量表示(ByVal intZSum As Integer, ByVal intYSum As Integer)
        Dim r As DataRow
        Dim i As Integer
        Dim int線引 As Integer

        With MSChart1
            .RowCount = mintX_Line_1

            int線引 = 0
            For i = mintStart To mintEND
                int線引 = int線引 + 1
                r = gdtb数量.Rows(i)
                .DataGrid.RowLabel(int線引, 1) = CType(r.Item("DATE"), String)
                .Row = int線引      ' 出力行

                ' 月計点（Ｙ軸）
                .Column = 1
                .Data = Format(CType(r.Item("M_DATA"), Integer), "#####")

                ' 加工日累計点（Ｙ軸）
                .Column = 2
                ' The Double division is rounded to whole units by the format: a total of 1000
                ' over 3 rows gives 333.33 at row 1, shown as 333.
                .Data = Format((CLng(intZSum) * int線引) / mintMax_Row, "####")

                ' 加工日累計点（Ｙ軸）
                .Column = 3
                .Data = "0"

                ' 加工日累計点（Ｙ軸）
                .Column = 4
                .Data = Format(CType(r.Item("DATA"), Integer), "#####")
            Next

        End With

    End Sub
    ''' <summary>
    ''' Prepares the gross profit rate chart MSChart4. Unlike the others it reads no totals from the
    ''' last row, so rows are plotted as stored.
    ''' </summary>
    Private Sub subグラフ粗利率_New()

        With MSChart4

            mintMax_Row = gdtb粗利率.Rows.Count
            ' データ件数が計算出来ます。

            .ColumnCount = 4                                       ' 折れ線の数

            mintStart = 0
            mintEND = mintMax_Row - 1
            ' 折れ点の数
            mintX_Line_4 = mintEND - mintStart + 1                     ' X軸の座標

            '表示処理
            subグラフ粗利率表示()


        End With
    End Sub

    ''' <summary>
    ''' All four columns come straight from each row (M_DATA, Z_DATA, Y_DATA, DATA), each converted
    ''' with CType to Integer. Any fractional rate is rounded to the nearest whole number, with
    ''' halves going to even.
    ''' </summary>
    Private Sub subグラフ粗利率表示()
        Dim r As DataRow
        Dim i As Integer
        Dim int線引 As Integer

        With MSChart4

            .RowCount = mintX_Line_4

            int線引 = 0

            For i = mintStart To mintEND

                int線引 = int線引 + 1

                r = gdtb粗利率.Rows(i)
                .DataGrid.RowLabel(int線引, 1) = CType(r.Item("DATE"), String)
                .Row = int線引      ' 出力行

                ' 月計点（Ｙ軸）
                .Column = 1
                .Data = Format(CType(r.Item("M_DATA"), Integer), "#####")

                ' 加工日累計点（Ｙ軸）
                .Column = 2
                .Data = Format(CType(r.Item("Z_DATA"), Integer), "#####")

                ' 加工日累計点（Ｙ軸）
                .Column = 3
                .Data = Format(CType(r.Item("Y_DATA"), Integer), "#####")

                ' 加工日累計点（Ｙ軸）
                .Column = 4
                .Data = Format(CType(r.Item("DATA"), Integer), "#####")
            Next

        End With
    End Sub

    ''' <summary>
    ''' Prepares the gross profit amount chart MSChart3 from gdtb粗利額, with the point count in
    ''' mintX_Line_3 and totals taken from the last row.
    ''' </summary>
    Private Sub subグラフ粗利額_New()
        Dim r As DataRow
        Dim intZSum As Integer
        Dim intYSum As Integer

        With MSChart3

            mintMax_Row = gdtb粗利額.Rows.Count
            ' データ件数が計算出来ます。

            .ColumnCount = 4                                       ' 折れ線の数

            mintStart = 0
            mintEND = mintMax_Row - 1
            ' 折れ点の数
            mintX_Line_3 = mintEND - mintStart + 1                     ' X軸の座標

            r = gdtb粗利額.Rows(mintEND)
            intZSum = CType(r.Item("Z_DATA"), Integer)                  ' 総合計
            intYSum = CType(r.Item("Y_DATA"), Integer)                  ' 総合計

            '表示処理
            subグラフ粗利額表示(intZSum, intYSum)


        End With

    End Sub
    ''' <summary>
    ''' Same layout as the amount display: M_DATA, then two pace lines toward the last row's Z and Y
    ''' totals, then DATA.
    ''' </summary>
    Private Sub subグラフ粗利額表示(ByVal intZSum As Integer, ByVal intYSum As Integer)
        Dim r As DataRow
        Dim i As Integer
        Dim int線引 As Integer

        With MSChart3
            .RowCount = mintX_Line_3

            int線引 = 0
            For i = mintStart To mintEND
                int線引 = int線引 + 1
                r = gdtb粗利額.Rows(i)
                .DataGrid.RowLabel(int線引, 1) = CType(r.Item("DATE"), String)
                .Row = int線引      ' 出力行

                ' 月計点（Ｙ軸）
                .Column = 1
                .Data = Format(CType(r.Item("M_DATA"), Integer), "#####")

                ' 加工日累計点（Ｙ軸）
                .Column = 2
                .Data = Format((CLng(intZSum) * int線引) / mintMax_Row, "####")

                ' 加工日累計点（Ｙ軸）
                .Column = 3
                .Data = Format((CLng(intYSum) * int線引) / mintMax_Row, "####")

                ' 加工日累計点（Ｙ軸）
                .Column = 4
                .Data = Format(CType(r.Item("DATA"), Integer), "#####")
            Next

        End With
    End Sub

    ''' <summary>
    ''' Prepares the amount chart MSChart2 from gdtb金額. subグラフ金額表示 consumes the mintX_Line_2 set
    ''' here at once, before subグラフ仕入_New reuses the field.
    ''' </summary>
    Private Sub subグラフ金額_New()
        Dim r As DataRow
        Dim intZSum As Integer
        Dim intYSum As Integer

        With MSChart2

            mintMax_Row = gdtb金額.Rows.Count
            ' データ件数が計算出来ます。
            .ColumnCount = 4                                       ' 折れ線の数

            mintStart = 0
            mintEND = mintMax_Row - 1
            ' 折れ点の数
            mintX_Line_2 = mintEND - mintStart + 1                     ' X軸の座標

            r = gdtb金額.Rows(mintEND)
            intZSum = CType(r.Item("Z_DATA"), Integer)                  ' 総合計
            intYSum = CType(r.Item("Y_DATA"), Integer)                  ' 総合計

            '表示処理
            subグラフ金額表示(intZSum, intYSum)


        End With
    End Sub
    ''' <summary>
    ''' Draws MSChart2 with RowCount from mintX_Line_2 and four columns.
    ''' </summary>
    Private Sub subグラフ金額表示(ByVal intZSum As Integer, ByVal intYSum As Integer)
        Dim r As DataRow
        Dim i As Integer
        Dim int線引 As Integer

        With MSChart2
            .RowCount = mintX_Line_2

            .ColumnCount = 4

            int線引 = 0
            For i = mintStart To mintEND
                int線引 = int線引 + 1
                r = gdtb金額.Rows(i)
                .DataGrid.RowLabel(int線引, 1) = CType(r.Item("DATE"), String)
                .Row = int線引      ' 出力行

                ' 月計点（Ｙ軸）
                .Column = 1
                .Data = Format(CType(r.Item("M_DATA"), Integer), "#####")

                ' 加工日累計点（Ｙ軸）
                .Column = 2
                ' Row int線引 of n gets total * int線引 / n, so the last row, where int線引 equals
                ' mintMax_Row, equals the total itself.
                .Data = Format((CLng(intZSum) * int線引) / mintMax_Row, "####")

                ' 加工日累計点（Ｙ軸）
                .Column = 3
                .Data = Format((CLng(intYSum) * int線引) / mintMax_Row, "####")

                ' 加工日累計点（Ｙ軸）
                .Column = 4
                .Data = Format(CType(r.Item("DATA"), Integer), "#####")

            Next

        End With
    End Sub

End Class
