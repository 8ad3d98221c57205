Imports Npgsql

Namespace Frm集計明細

    ''' <summary>
    ''' 集計明細フォーム：表示されると日別売上（urtzm）を条件どおり集計して gudtOutTable_1 に入れ、閉じる
    ''' </summary>
    Public Class mFrm集計明細
        Inherits Form

        Public Structure udtParaヒント
            Public strHinto As String
        End Structure
        Public Structure udtPara基本
            Public blnWhereFlag As Boolean
            Public lngFrom As Long
            Public lngTo As Long
            Public intGroup As Integer
        End Structure
        Public Structure udtPara取得
            Public blnGetFlag As Boolean
        End Structure

        Public gcnnMate As NpgsqlConnection
        Public gintDataTableNo As Integer
        Public gintBaraType As Integer
        Public gblnFrmDisp As Boolean
        Public gintTanaDate As Integer
        Public gParaヒント(10) As udtParaヒント
        ''' <summary>
        ''' These are indexed by command number, so for example gPara取得(27) and (51) are read
        ''' directly in sub集計.
        ''' </summary>
        Public gPara基本(60) As udtPara基本
        Public gPara取得(60) As udtPara取得
        Public gPara明細(60) As udtPara取得
        Public gudtOutTable_1 As New DataTable

        '条件の列（gPara基本 の番号順）
        Private ReadOnly mstrWhere列() As String = {"", "GDATE", "", "TENPO", "DBNRI", "BUNRI", "BUMON", "SIIRE", "MAKER", "CLASS",
            "SYOHN", "TANTO", "KMF", "", "", "REPORT", "", "", "", "ITAKU", "REGI"}
        '明細の集計列（gPara明細 の番号順）
        Private ReadOnly mstr明細列() As String = {"", "URIALL_KOSU", "URIALL_KYAKU", "", "URIALL_URKEI", "", "", "URIALL_NEBIKI"}

        Public Sub New()
            Me.Text = "集計中"
            Me.ShowInTaskbar = False
            Me.ClientSize = New Size(240, 40)
        End Sub

        ''' <summary>条件・取得項目をすべて消す</summary>
        Public Sub subPara_new()
            ' ReDim without Preserve resets every element, which clears all flags and ranges
            ' before the next query is set up.
            ReDim gParaヒント(10)
            ReDim gPara基本(60)
            ReDim gPara取得(60)
            ReDim gPara明細(60)
        End Sub

        ' 表示されるたびに集計して閉じる（ShowDialog は 2 回呼ばれる）
        Private Sub mFrm集計明細_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
            ' BeginInvoke defers the query until the visibility change has finished, so setting
            ' DialogResult can close the form; it runs on each show.
            If Me.Visible Then Me.BeginInvoke(New MethodInvoker(AddressOf sub集計))
        End Sub

        Private Sub sub集計()
            Dim i As Integer
            Dim strSelect As String = ""
            Dim strGroup As String = "GDATE"
            Dim strWhere As String = ""

            Using cmd As New NpgsqlCommand()
                ' Flag 27 adds BUMON to the grouping, so the result has one row per date and
                ' department rather than per date.
                If gPara取得(27).blnGetFlag Then strGroup &= ", BUMON"
                For i = 1 To mstr明細列.GetUpperBound(0)
                    ' Only slots with a column name add a sum; for example gPara明細(4) adds ",
                    ' SUM(URIALL_URKEI) AS URIALL_URKEI".
                    If gPara明細(i).blnGetFlag AndAlso mstr明細列(i) <> "" Then strSelect &= fncSum(mstr明細列(i))
                Next
                If gPara取得(53).blnGetFlag Then strSelect &= fncSum("URIALL_SORI") & fncSum("SIRALL_DKEI")
                If gPara取得(51).blnGetFlag Then strSelect &= fncSum("YOS_B_URKEI") & fncSum("YOS_B_SORI") & fncSum("YOS_B_DKEI")
                For i = 1 To mstrWhere列.GetUpperBound(0)
                    If gPara基本(i).blnWhereFlag AndAlso mstrWhere列(i) <> "" Then
                        ' Parameter names carry the slot number, so each range stays distinct; for
                        ' example slot 3 gives " WHERE TENPO BETWEEN @f3 AND @t3", and later slots
                        ' add " AND ...". Slots above 20 are never read because the loop stops at
                        ' the column table's bound.
                        strWhere &= IIf(strWhere = "", " WHERE ", " AND ") & mstrWhere列(i) & " BETWEEN @f" & i & " AND @t" & i
                        cmd.Parameters.AddWithValue("f" & i, gPara基本(i).lngFrom)
                        cmd.Parameters.AddWithValue("t" & i, gPara基本(i).lngTo)
                    End If
                Next
                cmd.Connection = gcnnMate
                ' The hint text goes straight after SELECT, and the same group list is used for
                ' SELECT, GROUP BY and ORDER BY, so the rows come out sorted by date, then
                ' department.
                cmd.CommandText = "SELECT" & gParaヒント(4).strHinto & " " & strGroup & strSelect &
                    " FROM urtzm" & strWhere & " GROUP BY " & strGroup & " ORDER BY " & strGroup
                ' A fresh table is created for each run, so any earlier reference to
                ' gudtOutTable_1 keeps the old rows.
                gudtOutTable_1 = New DataTable
                Using da As New NpgsqlDataAdapter(cmd)
                    da.Fill(gudtOutTable_1)
                End Using
            End Using
            ' Mono は自分が前面になる前の Close を無視するので DialogResult で閉じる
            Me.DialogResult = DialogResult.OK
        End Sub

        Private Function fncSum(ByVal str列 As String) As String
            ' The leading comma lets calls be appended after the group columns, and the alias
            ' keeps the source column name in the result.
            Return ", SUM(" & str列 & ") AS " & str列
        End Function
    End Class

End Namespace
