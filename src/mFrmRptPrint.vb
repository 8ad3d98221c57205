Imports System.Drawing.Printing
Imports System.IO
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf

''' <summary>
''' 帳票フォーム：画面イメージ（ScreenImage.bmp）を 1 ページにして gintPrintType 1:表示 2:即印字 3:PDF
''' </summary>
Public Class mFrmRptPrint
    Inherits Form

    ''' <summary>
    ''' WithEvents lets mdoc_PrintPage serve both the preview and direct printing, since each of
    ''' them asks the document for its page.
    ''' </summary>
    Private WithEvents mdoc As New PrintDocument

    Public Sub New()
        Me.Text = "印刷"
        Me.ShowInTaskbar = False
        Me.ClientSize = New Size(240, 40)
        Me.StartPosition = FormStartPosition.CenterScreen
    End Sub

    '画面イメージのファイル（subScreenImage_Get の保存先）
    Private Function fncImage_File() As String
        ' With gintSYS_TYPE 0, the image is read from the current directory; otherwise it is read
        ' from a folder for each user under LOCALUSER. Both paths are relative, so they resolve
        ' against the current working directory.
        If gobjCommDB.gintSYS_TYPE = 0 Then Return "ScreenImage.bmp"
        Return Path.Combine("LOCALUSER", gobjCommDB.gstrUSER_ID, "ScreenImage.bmp")
    End Function

    ''' <summary>
    ''' The work runs once the form is shown. Setting DialogResult closes the form only when it was
    ''' opened with ShowDialog.
    ''' </summary>
    Private Sub mFrmRptPrint_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        mdoc.DefaultPageSettings.Landscape = True
        Select Case gintPrintType
            Case 1  '表示
                'Mono のプレビューは Landscape を見ずに用紙の幅×高さで描くので、幅と高さを入れ替えた用紙にする
                With mdoc.DefaultPageSettings
                    ' A paper of 827 × 1169 hundredths of an inch becomes 1169 × 827, which the
                    ' preview then draws as landscape.
                    .PaperSize = New PaperSize(.PaperSize.PaperName, .PaperSize.Height, .PaperSize.Width)
                    .Landscape = False
                End With
                Using dlg As New PrintPreviewDialog
                    dlg.Document = mdoc
                    dlg.ClientSize = New Size(1000, 700)
                    dlg.ShowDialog()
                End Using
            Case 2  '即印字
                ' An explicitly chosen printer wins over the one from the ini file; with neither
                ' set, the document's default printer is used.
                If Len(gstrPrinterNm) > 0 Then
                    mdoc.PrinterSettings.PrinterName = gstrPrinterNm
                ElseIf Len(gstrIniプリンター) > 0 Then
                    mdoc.PrinterSettings.PrinterName = gstrIniプリンター
                End If
                mdoc.Print()
            Case 3  'ＰＤＦ
                ' PDF output bypasses mdoc entirely and draws the image straight into a new file
                ' named by mstrCSV_Write_File_Name.
                subPDF出力(gobjCommDB.mstrCSV_Write_File_Name)
        End Select
        ' Mono は自分が前面になる前の Close を無視するので DialogResult で閉じる
        Me.DialogResult = DialogResult.OK
    End Sub

    '枠に収まる縦横比そのままの大きさ
    Private Function fncFit(ByVal sizImage As SizeF, ByVal rect As RectangleF) As RectangleF
        ' The smaller ratio decides the scale and the top left corner stays put: an image of 1000
        ' × 500 in an 800 × 600 box gives a rate of min(0.8, 1.2) = 0.8, so 800 × 400.
        Dim sngRate As Single = Math.Min(rect.Width / sizImage.Width, rect.Height / sizImage.Height)
        Return New RectangleF(rect.X, rect.Y, sizImage.Width * sngRate, sizImage.Height * sngRate)
    End Function

    Private Sub mdoc_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles mdoc.PrintPage
        ' The bitmap is loaded for each page and disposed straight away, so the file is not held
        ' open afterwards.
        Using bmp As New Bitmap(fncImage_File())
            e.Graphics.DrawImage(bmp, fncFit(bmp.Size, e.MarginBounds))
        End Using
        e.HasMorePages = False
    End Sub

    Private Sub subPDF出力(ByVal strFile As String)
        Using doc As New PdfDocument
            Dim page As PdfPage = doc.AddPage()
            page.Size = PdfSharp.PageSize.A4
            page.Orientation = PdfSharp.PageOrientation.Landscape
            Using gfx As XGraphics = XGraphics.FromPdfPage(page), img As XImage = XImage.FromFile(fncImage_File())
                Dim rect As RectangleF = fncFit(New SizeF(img.PixelWidth, img.PixelHeight),
                    New RectangleF(36, 36, CSng(page.Width.Point) - 72, CSng(page.Height.Point) - 72))
                gfx.DrawImage(img, rect.X, rect.Y, rect.Width, rect.Height)
            End Using
            doc.Save(strFile)
        End Using
    End Sub
End Class
