Imports AxMSChart20Lib

''' <summary>F12 実行からグラフ画面まで</summary>
Public Class GraphTest
    Implements IClassFixture(Of SalesData)

    ' グラフ画面の tab 番目のチャートの row 行 col 列
    Private Function fncChart(ByVal intTab As Integer, ByVal intRow As Integer, ByVal intCol As Integer) As String
        ' Tab index 1 is the second tab; the first AxMSChart on that page is used.
        Dim cht As AxMSChart = gFrmグラフ.TabCon.TabPages(intTab).Controls.OfType(Of AxMSChart).First
        ' Row and Column select the cell that Data then reads.
        cht.Row = intRow : cht.Column = intCol
        Return cht.Data
    End Function

    Private Function fncLast(ByVal dtb As DataTable, ByVal strCol As String) As Decimal
        ' The last row holds the month total, because the table rows are running sums: day 1 is 15
        ' and day 30 is 450.
        Return CDec(dtb.Rows(dtb.Rows.Count - 1).Item(strCol))
    End Function

    <Fact>
    Public Sub F12_OpensGraphOfRunningTotals_DepartmentRangeEmptyMonthAndLargeTotals()
        Dim strLog As String = fncApl("LOG/MT2626.log")
        ' Lines are counted beforehand so that exactly three new log lines can be checked at the
        ' end.
        Dim intLogLines As Integer = If(IO.File.Exists(strLog), IO.File.ReadAllLines(strLog).Length, 0)
        subRun(Function() gFrmプリント範囲.Visible,
               Function() fncF12("801", "2031/06"),
               Function()
                   If fncOpen(Of FrmMT2626_グラフ)() Is Nothing Then Return False
                   ' 金額（千円）: 当月累計 30 日 × (10000 + 5000)、前年 30 × 8000、予算 30 × 9000
                   Assert.Equal(30, gdtb金額.Rows.Count)
                   Assert.Equal("2031/06/01", gdtb金額.Rows(0).Item("DATE"))
                   Assert.Equal(450D, fncLast(gdtb金額, "M_DATA"))
                   Assert.Equal(240D, fncLast(gdtb金額, "Z_DATA"))
                   Assert.Equal(270D, fncLast(gdtb金額, "Y_DATA"))
                   Assert.Equal(90D, fncLast(gdtb数量, "M_DATA"))
                   Assert.Equal(120D, fncLast(gdtb粗利額, "M_DATA"))
                   ' This is 5 tabs here; after gintIni下代表示 is set to 0 in a later step, 4 tabs
                   ' are expected.
                   Assert.Equal(5, gFrmグラフ.TabCon.TabPages.Count)
                   Assert.Equal("2031/06", gFrmグラフ.txtMonth.Text)
                   Assert.Equal("450", fncChart(1, 30, 1))
                   Assert.Equal("15", fncChart(1, 1, 1))
                   Assert.Equal("240", fncChart(1, 30, 2))
                   ' The next step waits until the graph is hidden, so F1 is expected to close it.
                   gFrmグラフ.CntFP.cntFkey_Down_Chk(1)
                   Return True
               End Function,
               Function()
                   If gFrmグラフ.Visible Then Return False
                   ' With departments only up to 901, the month total falls from 450 to 300, so
                   ' only part of the daily 15 lies in that range.
                   Return fncF12("801", "2031/06", "901")
               End Function,
               Function()
                   If fncOpen(Of FrmMT2626_グラフ)() Is Nothing Then Return False
                   Assert.Equal(300D, fncLast(gdtb金額, "M_DATA"))
                   Assert.Equal("300", fncChart(1, 30, 1))
                   gFrmグラフ.CntFP.cntFkey_Down_Chk(1)
                   Return True
               End Function,
               Function()
                   If gFrmグラフ.Visible Then Return False
                   Return fncF12("801", "2031/09")
               End Function,
               Function()
                   ' 該当データなし：メッセージを出し、グラフは開かない
                   Dim frmMsg As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso Not f.GetType.Namespace.StartsWith("MT2626"))
                   If frmMsg Is Nothing Then Return False
                   Assert.False(gFrmグラフ.Visible)
                   frmMsg.Close()
                   Return True
               End Function,
               Function()
                   ' 前年が 1 日 30 億円（月 9300 万千円）でも金額グラフが描ける
                   subSQL("INSERT INTO urtzm (gdate, tenpo, bumon, uriall_urkei) SELECT to_char(d, 'YYYYMMDD')::int, 801, 901, 3000000000 FROM generate_series('2030-08-01'::date, '2030-08-31', '1 day') d")
                   gintIni下代表示 = 0
                   Return fncF12("801", "2031/08")
               End Function,
               Function()
                   If fncOpen(Of FrmMT2626_グラフ)() Is Nothing Then Return False
                   Assert.Equal("93000000", fncChart(1, 31, 2))
                   Assert.Equal(4, gFrmグラフ.TabCon.TabPages.Count)
                   gFrmグラフ.CntFP.cntFkey_Down_Chk(1)
                   Return True
               End Function,
               Function() Not gFrmグラフ.Visible AndAlso fncKey(1))
        Dim strLines() As String = IO.File.ReadAllLines(strLog)
        Assert.Equal(intLogLines + 3, strLines.Length)
        Assert.EndsWith("FrmMT2626_グラフ,部門月間推移グラフ表示,担当者 : 1", strLines.Last)
    End Sub

    <Fact>
    Public Sub F12_ClosingDay20_TakesThe21stToThe20th()
        ' The closing day of 20 is set only for this test; Finally puts back 31 even when a step
        ' fails.
        subSQL("UPDATE systm SET sime = 20 WHERE kaisya = 1")
        Try
            subRun(Function() gFrmプリント範囲.Visible,
                   Function() fncF12("801", "2031/06"),
                   Function()
                       If fncOpen(Of FrmMT2626_グラフ)() Is Nothing Then Return False
                       Assert.Equal("2031/05/21", gdtb金額.Rows(0).Item("DATE"))
                       ' Rows 0 to 30 are the 31 days from 5/21 to 6/20, so row 30 is the closing
                       ' day.
                       Assert.Equal("2031/06/20", gdtb金額.Rows(30).Item("DATE"))
                       ' 5/31 の行を含む 21 日分
                       Assert.Equal(315D, fncLast(gdtb金額, "M_DATA"))
                       gFrmグラフ.CntFP.cntFkey_Down_Chk(1)
                       Return True
                   End Function,
                   Function() Not gFrmグラフ.Visible AndAlso fncKey(1))
        Finally
            subSQL("UPDATE systm SET sime = 31 WHERE kaisya = 1")
        End Try
    End Sub
End Class
