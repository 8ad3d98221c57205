Imports System.IO
Imports Npgsql

' xunit の並列実行をしない（フォームとデータベースを共用するため）
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' プログラムをその開始（mFrmMT2626.Main）から動かし、タイマーで 1 手ずつ操作するテスト用の台
''' </summary>
Friend Module Drive
    Public ReadOnly mstrCnn As String = "Host=127.0.0.1;Port=5432;Database=mt2626;Username=mt2626;Password=mt2626"

    ''' <summary>SQL を実行する（テストデータ用）</summary>
    Public Sub subSQL(ByVal strSQL As String)
        ' Each call opens its own connection without a transaction, so changes stay in the
        ' database after the test unless a later statement undoes them.
        Using cnn As New NpgsqlConnection(mstrCnn), cmd As New NpgsqlCommand(strSQL, cnn)
            cnn.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Function fncApl(ByVal strFile As String) As String
        ' The program reads INI and writes LOG relative to this folder, so tests use the same base
        ' for both.
        Return Path.Combine(Application.StartupPath, strFile)
    End Function

    ' モジュールの共通オブジェクトを起動時の状態に戻す（FormClosed が Nothing にするため）
    Private Sub subReset()
        gobjCommDB = New clsCommDB
        ModMT2626_Main.mcnnMate = New NpgsqlConnection
        gobjTenpo = New clsマスタ("tenpo") : gobjDbnri = New clsマスタ("dbnri") : gobjBunri = New clsマスタ("bunri")
        gobjBumon = New clsマスタ("bumon") : gobjTanto = New clsマスタ("tanto") : gobjSiire = New clsマスタ("siire")
        gobjMaker = New clsマスタ("maker") : gobjClass = New clsマスタ("class") : gobjSyohn = New clsマスタ("syohn")
        gobjKmf = New clsマスタ("kmf") : gobjRegmf = New clsマスタ("regmf")
        gobjSystm = New clsシステム
        gobj日付管理 = New cls日付管理
        gFrmMs_Get = New FrmMs_Get
        gFrm集計明細 = New Frm集計明細.mFrm集計明細
        gFrmプリント範囲 = New Frmプリント範囲.mFrmプリント範囲
        gFrmグラフ = New FrmMT2626_グラフ
        gdtbMain = New DataTable : gdtb数量 = New DataTable : gdtb金額 = New DataTable
        gdtb粗利額 = New DataTable : gdtb粗利率 = New DataTable : gdtb仕入 = New DataTable
        ReDim gudtCommandData(5) : ReDim gudt項目Data(15)
        ReDim gudtチェックボックス項目Data(2) : ReDim gudtラジオボックス項目Data(2)
    End Sub

    ''' <summary>
    ''' 開始してから steps を順に 1 手ずつ（100ms ごと）実行する。False を返す手は次の回にもう一度。
    ''' 手が開いたダイアログの中でも次の手は進む。最後の手でプログラムを終えること。
    ''' </summary>
    Public Sub subRun(ByVal ParamArray steps() As Func(Of Boolean))
        subRunWith(True, steps)
    End Sub

    ''' <summary>
    ''' With blnDefault画面定義 True, the saved screen definition is deleted, so the program starts from
    ''' its default layout.
    ''' </summary>
    Public Sub subRunWith(ByVal blnDefault画面定義 As Boolean, ByVal ParamArray steps() As Func(Of Boolean))
        ' xunit の同期コンテキストの無い専用スレッドで動かす
        Dim exErr As Exception = Nothing
        ' Any exception is caught and rethrown after Join, because one left unhandled on this
        ' thread would end the test process instead of failing the test.
        Dim th As New Threading.Thread(Sub()
                                           Try
                                               subRunOn(blnDefault画面定義, steps)
                                           Catch ex As Exception
                                               exErr = ex
                                           End Try
                                       End Sub)
        ' Windows Forms dialogs and OLE features need a single-threaded apartment.
        th.SetApartmentState(Threading.ApartmentState.STA)
        th.Start()
        th.Join()
        If exErr IsNot Nothing Then Throw exErr
    End Sub

    Private Sub subRunOn(ByVal blnDefault画面定義 As Boolean, ByVal steps() As Func(Of Boolean))
        ' intStep is the index of the next step to run; all timer callbacks run on this UI thread
        ' and share it with exErr.
        Dim intStep As Integer = 0
        Dim exErr As Exception = Nothing
        ' The 60 seconds cover the whole run, not each step, and are checked before every step.
        Dim sw As Stopwatch = Stopwatch.StartNew()

        ' プログラムは Application.StartupPath（テストホストのフォルダ）の INI を読むので、出荷時の設定を置き、画面定義は消す
        Directory.CreateDirectory(fncApl("INI"))
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "INI", "初期設定.xml"), fncApl("INI/初期設定.xml"), True)
        If blnDefault画面定義 Then File.Delete(fncApl("INI/MT2626_部門月間推移グラフ.xml"))
        subReset()
        ' 手がダイアログを開いている間も次の手が進むよう、毎回新しいタイマーで次の回を待つ
        ' （Mono は実行中のタイマーを重ねて呼ばない）
        Dim subNext As Action = Nothing
        subNext =
            Sub()
                Dim tmr As New Timer With {.Interval = 100}
                AddHandler tmr.Tick,
                    Sub()
                        ' The timer is disposed on its first tick, so it fires only once.
                        tmr.Dispose()
                        If exErr IsNot Nothing OrElse intStep >= steps.Length Then Return
                        ' The next timer is armed before the step runs, so if the step opens a
                        ' modal dialog, that dialog's message loop still fires the following tick.
                        subNext()
                        Dim i As Integer = intStep
                        intStep = i + 1
                        Try
                            If sw.Elapsed.TotalSeconds > 60 Then Throw New TimeoutException("step " & i)
                            ' A False step is retried only if no nested tick has moved on
                            ' meanwhile. If step 2 returns False with intStep still 3, intStep
                            ' goes back to 2; if step 3 ran inside a dialog opened by step 2,
                            ' intStep is already 4 and is left alone.
                            If steps(i)() = False AndAlso intStep = i + 1 Then intStep = i
                        Catch ex As Exception
                            exErr = ex
                            ' 開いている画面を閉じて開始画面まで戻す（開始画面は自分で閉じる）
                            For Each frm As Form In Application.OpenForms.Cast(Of Form).Reverse.ToList
                                If Not TypeOf frm Is mFrmMT2626 Then frm.Close()
                            Next
                        End Try
                    End Sub
                tmr.Start()
            End Sub
        subNext()
        ' Main blocks until the program exits, so the last step must close it.
        mFrmMT2626.Main()
        If exErr IsNot Nothing Then Throw New Exception("step failed", exErr)
        ' A program that exits before all steps have run fails here.
        Assert.Equal(steps.Length, intStep)
    End Sub

    ''' <summary>表示中の type のフォーム（無ければ Nothing）</summary>
    Public Function fncOpen(Of T As Form)() As T
        ' Hidden instances of the type are ignored, so a form that has been hidden counts as
        ' closed.
        Return Application.OpenForms.OfType(Of T).FirstOrDefault(Function(f) f.Visible)
    End Function

    ''' <summary>表示中のフォームの数</summary>
    Public Function fncVisible() As Integer
        Return Application.OpenForms.Cast(Of Form).Count(Function(f) f.Visible)
    End Function

    ''' <summary>店舗・年月・部門の上限を入れて F12（グラフが開いている間も次の手は進む）</summary>
    Public Function fncF12(ByVal strTenpo As String, ByVal strMonth As String, Optional ByVal strBumonTo As String = "9999") As Boolean
        With gFrmプリント範囲
            .txt店舗From.Text = strTenpo : .txt店舗To.Text = strTenpo
            .txt年月From.Text = strMonth
            .txt部門To.Text = strBumonTo
        End With
        ' Because this always returns True, the F12 step is never retried, even when the key is
        ' disabled.
        Return fncKey(12)
    End Function

    ''' <summary>範囲フォームのＦキー（13～24 は Shift 付き）</summary>
    Public Function fncKey(ByVal intKey As Integer) As Boolean
        gFrmプリント範囲.CntFP.cntFkey_Down_Chk(intKey)
        Return True
    End Function
End Module
