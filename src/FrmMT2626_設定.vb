Imports System.Drawing.Printing
Imports System.Xml.Serialization

''' <summary>
''' 設定フォーム：プリンターを選び、画面定義ファイルの Xmlプリンター に書く
''' </summary>
Public Class FrmMT2626_設定
    Inherits Form

    ''' <summary>
    ''' DropDownList limits the choice to installed printer names, and its Text is what OK stores as
    ''' the printer name.
    ''' </summary>
    Private cmbPrinter As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
    Private WithEvents btnOK As New Button With {.Text = "OK"}
    ''' <summary>
    ''' Through DialogResult.Cancel this button closes the dialog without touching the definition
    ''' file, and CancelButton maps Esc to it.
    ''' </summary>
    Private btnCancel As New Button With {.Text = "キャンセル", .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Me.Text = "設定"
        Me.ClientSize = New Size(360, 90)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Controls.Add(New Label With {.Text = "プリンター", .Location = New Point(12, 15), .AutoSize = True})
        cmbPrinter.SetBounds(90, 12, 258, 20)
        btnOK.SetBounds(176, 52, 80, 26)
        btnCancel.SetBounds(268, 52, 80, 26)
        Me.Controls.AddRange(New Control() {cmbPrinter, btnOK, btnCancel})
        ' Enter runs btnOK_Click, so the keyboard path writes the file exactly like a click.
        Me.AcceptButton = btnOK
        Me.CancelButton = btnCancel
    End Sub

    Private Sub FrmMT2626_設定_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        For Each strPrinter As String In PrinterSettings.InstalledPrinters
            cmbPrinter.Items.Add(strPrinter)
        Next
        ' If the stored name is not among the installed printers, nothing is selected and Text
        ' stays empty.
        cmbPrinter.SelectedItem = gstrPrinterNm
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        ' The path joins the application folder with the range form's definition file name, so
        ' that field must already be set on gFrmプリント範囲.
        Dim strFile As String = gstrAPL_PATH & gFrmプリント範囲.mstr画面定義_File
        Dim encSJIS As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
        Dim serializer As New XmlSerializer(GetType(mFrmMT2626.XmlData))
        Dim udtXml As mFrmMT2626.XmlData

        ' The global takes the chosen name before the file is read, so other code sees it from
        ' here on.
        gstrPrinterNm = cmbPrinter.Text
        ' The whole file is read so that writing it back keeps every other field that XmlData
        ' maps; only Xmlプリンター changes.
        Using sr As New IO.StreamReader(strFile, encSJIS)
            udtXml = CType(serializer.Deserialize(sr), mFrmMT2626.XmlData)
        End Using
        udtXml.Xmlプリンター = gstrPrinterNm
        Using sw As New IO.StreamWriter(strFile, False, encSJIS)
            serializer.Serialize(sw, udtXml)
        End Using
        ' Setting DialogResult ends the modal dialog, and this happens only after the file has
        ' been rewritten.
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
