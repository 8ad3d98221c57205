Imports System.IO

''' <summary>グラフ画面の F5 表示、F6 即印字、F7 ＰＤＦ と Shift+F5 設定（プリンター・画面イメージの代役を使う）</summary>
Public Class PrintTest
    Implements IClassFixture(Of SalesData)

    ' 代役の Alt+PrintScreen：画面イメージを作業フォルダへ
    Private Sub subPrintScreen()
        ' The script is run with bash and given the working directory. Waiting for exit makes the
        ' image exist before any key is sent, and a nonzero exit code fails the test.
        Dim psi As New ProcessStartInfo("bash", Path.Combine(fncTop(), "stubs/printscreen.sh") & " " & Environment.CurrentDirectory) With {.UseShellExecute = False}
        Using p As Process = Process.Start(psi)
            p.WaitForExit()
            Assert.Equal(0, p.ExitCode)
        End Using
    End Sub

    Private Function fncTop() As String
        ' Goes up five levels from the test binary folder to the top folder that holds the stubs
        ' script.
        Return Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../.."))
    End Function

    ' グラフ画面のキー（画面イメージを取ってから）
    Private Function fncGraphKey(ByVal intKey As Integer) As Boolean
        ' Returns False, leaving the step undone, while the graph form is not open or fncVisible
        ' reports more than three.
        If fncOpen(Of FrmMT2626_グラフ)() Is Nothing OrElse fncVisible() > 3 Then Return False
        subPrintScreen()
        ' The screen image is taken before the key, so preview, print and PDF all have a fresh
        ' image to work from.
        gFrmグラフ.CntFP.cntFkey_Down_Chk(intKey)
        Return True
    End Function

    ' ダイアログの中のボタンを押す
    Private Function fncClick(ByVal frm As Control, ByVal strText As String) As Boolean
        If frm Is Nothing Then Return False
        ' Searches depth first, checking each control and then its children, so buttons nested in
        ' panels are found; the first match is clicked and ends the search.
        For Each ctl As Control In frm.Controls
            If TypeOf ctl Is Button AndAlso ctl.Text = strText Then
                CType(ctl, Button).PerformClick()
                Return True
            End If
            If fncClick(ctl, strText) Then Return True
        Next
        Return False
    End Function

    Private Function fncDialog() As Form
        ' LastOrDefault picks the most recently opened visible form whose caption ends with the
        ' PDF export title.
        Return Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Visible AndAlso f.Text.EndsWith("ＰＤＦ書出し"))
    End Function

    <Fact>
    Public Sub F5F6F7_PreviewPrintAndPdfOfTheScreenImage()
        Dim strPDF As String = fncApl("部門月間推移グラフ_MT2626.PDF")
        Dim strOut As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        ' Counts the files already in the print output folder, so the final check counts only the
        ' print made by F6; a missing folder counts as zero.
        Dim intPrinted As Integer = If(Directory.Exists(strOut), Directory.GetFiles(strOut).Length, 0)
        Dim blnPreview As Boolean = False
        ' Removes any earlier PDF so that the checks after the run read only the file this test
        ' writes.
        File.Delete(strPDF)
        ' The steps run in order: wait for the range form, F12 with 801 and 2031/06, F5 preview,
        ' F6 print, F7 then Cancel, F7 then Save, a failing F7, and F1 to close everything.
        subRun(Function() gFrmプリント範囲.Visible,
               Function() fncF12("801", "2031/06"),
               Function() fncGraphKey(5),
               Function()
                   Dim dlg As PrintPreviewDialog = fncOpen(Of PrintPreviewDialog)()
                   If dlg Is Nothing Then Return False
                   blnPreview = dlg.Document IsNot Nothing
                   ' Mono のプレビューは用紙の幅×高さに描く：横長のページがその中に収まること
                   With dlg.Document.DefaultPageSettings
                       ' The page must be landscape, wider than it is tall, and no wider than the
                       ' paper.
                       Assert.True(.Bounds.Width > .Bounds.Height AndAlso .Bounds.Width <= .PaperSize.Width)
                   End With
                   dlg.Close()
                   Return True
               End Function,
               Function()
                   If Not fncGraphKey(6) Then Return False
                   Assert.Equal("印刷が終了しました。", gFrmグラフ.CntFP.mcntFPstrMsg)
                   ' After printing, focus must come back to the graph form so its keys keep
                   ' working.
                   Assert.True(gFrmグラフ.ContainsFocus)    'キーはグラフ画面へ戻る
                   Return True
               End Function,
               Function() fncGraphKey(7),
               Function() fncClick(fncDialog(), "Cancel"),
               Function()
                   ' Waits until the dialog has closed before reading the cancel message.
                   If fncVisible() > 3 Then Return False
                   Assert.Equal("ＰＤＦ書出しを中止しました。", gFrmプリント範囲.CntFP.mcntFPstrMsg)
                   Return fncGraphKey(7)
               End Function,
               Function() fncClick(fncDialog(), "Save"),
               Function()
                   If fncVisible() > 3 Then Return False
                   Assert.Equal("ＰＤＦを書き出しています。", gFrmプリント範囲.CntFP.mcntFPstrMsg)
                   ' Points the PDF folder setting at a path that does not exist, so the next F7
                   ' must report the missing folder.
                   gstrIniPDF_PATH = "no_such_folder"
                   fncGraphKey(7)
                   Assert.Equal("書出し先のフォルダがありません。", gFrmプリント範囲.CntFP.mcntFPstrMsg)
                   gFrmグラフ.CntFP.cntFkey_Down_Chk(1)
                   Return True
               End Function,
               Function() Not gFrmグラフ.Visible AndAlso fncKey(1))
        Assert.True(blnPreview)
        ' The file must start as a PDF, hold an embedded image and contain no NaN text.
        Dim strText As String = File.ReadAllText(strPDF)
        Assert.StartsWith("%PDF", strText)
        Assert.Contains("/Image", strText)
        Assert.DoesNotContain("NaN", strText)
        ' cups-pdf の出力は少し遅れて出る
        Dim sw As Stopwatch = Stopwatch.StartNew()
        ' Polls every half second for up to 30 seconds until the file count changes, then expects
        ' exactly one new file.
        Do While sw.Elapsed.TotalSeconds < 30 AndAlso If(Directory.Exists(strOut), Directory.GetFiles(strOut).Length, 0) = intPrinted
            Threading.Thread.Sleep(500)
        Loop
        Assert.Equal(intPrinted + 1, Directory.GetFiles(strOut).Length)
    End Sub

    <Fact>
    Public Sub ShiftF5_WritesPrinterIntoScreenDefinition_NextStartShowsIt()
        ' Key numbers above 12 are shifted keys: 13 is Shift+F1 in the panel test, so 17 is
        ' Shift+F5, which opens the settings form.
        subRun(Function() gFrmプリント範囲.Visible AndAlso fncKey(17),
               Function()
                   Dim frm As FrmMT2626_設定 = fncOpen(Of FrmMT2626_設定)()
                   If frm Is Nothing Then Return False
                   frm.Controls.OfType(Of ComboBox).First.SelectedItem = "PDF"
                   Return fncClick(frm, "OK")
               End Function,
               Function() fncVisible() = 2 AndAlso fncKey(1))
        ' The screen definition is read as Shift_JIS, and the printer chosen in the settings must
        ' be stored in it.
        Assert.Contains("<Xmlプリンター>PDF</Xmlプリンター>", File.ReadAllText(fncApl("INI/MT2626_部門月間推移グラフ.xml"), Text.Encoding.GetEncoding("Shift_JIS")))
        ' A second start reads the definition again; header item 11 and the global printer name
        ' must both show PDF.
        subRunWith(False,
               Function() gFrmプリント範囲.Visible,
               Function()
                   Assert.Equal("PDF", gFrmプリント範囲.CntHP.mcntHP_NAME(11))
                   Assert.Equal("PDF", gstrPrinterNm)
                   Return fncKey(1)
               End Function)
    End Sub
End Class
