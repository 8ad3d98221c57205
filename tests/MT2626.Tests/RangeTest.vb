''' <summary>範囲フォーム：名称、入力チェック、F3 中止、Shift+F1 担当者、F1 終了</summary>
Public Class RangeTest
    Implements IClassFixture(Of SalesData)

    Private Function fncMsg() As String
        ' Returns the message shown on the range form's function key panel, which the checks
        ' compare.
        Return gFrmプリント範囲.CntFP.mcntFPstrMsg
    End Function

    <Fact>
    Public Sub RangeInput_NamesErrorsCancelStaffChange()
        Dim strSettings As String = fncApl("INI/初期設定.xml")
        subRun(Function() gFrmプリント範囲.Visible,
               Function()
                   ' 年月が空：メッセージ 17、グラフは開かない。名称はマスタにあるコードだけ
                   With gFrmプリント範囲
                       ' Store 801 is in the master and 99999 is not, so only the From name label
                       ' is filled; the empty month makes F12 fail.
                       .txt店舗From.Text = "801" : .txt店舗To.Text = "99999" : .txt年月From.Text = ""
                   End With
                   fncKey(12)
                   Assert.True(gFrmプリント範囲.mblnERR_On)
                   Assert.Equal("入力に誤りがあります。確認してください。", fncMsg())
                   Assert.Equal("テスト店A", gFrmプリント範囲.lbl店舗NmFrom.Text)
                   Assert.Equal("", gFrmプリント範囲.lbl店舗NmTo.Text)
                   ' Zero rows in the amount table show that no graph data was loaded.
                   Assert.Equal(0, gdtb金額.Rows.Count)
                   ' From が To より大きい
                   gFrmプリント範囲.txt年月From.Text = "2031/06"
                   ' A From department (20) above the To department (10) must be an error.
                   gFrmプリント範囲.txt部門From.Text = "20" : gFrmプリント範囲.txt部門To.Text = "10"
                   fncKey(12)
                   Assert.True(gFrmプリント範囲.mblnERR_On)
                   Assert.Equal(0, gdtb金額.Rows.Count)
                   ' 13 月・範囲外のコードも誤り
                   gFrmプリント範囲.txt部門From.Text = "0" : gFrmプリント範囲.txt年月From.Text = "2031/13"
                   fncKey(12)
                   Assert.True(gFrmプリント範囲.mblnERR_On)
                   gFrmプリント範囲.txt年月From.Text = "2031/06" : gFrmプリント範囲.txt店舗To.Text = "100000"
                   fncKey(12)
                   Assert.True(gFrmプリント範囲.mblnERR_On)
                   ' F3 で初期値
                   fncKey(3)
                   With gFrmプリント範囲
                       Assert.Equal("0", .txt店舗From.Text)
                       Assert.Equal("99999", .txt店舗To.Text)
                       Assert.Equal("9999", .txt部門To.Text)
                       Assert.Equal(Format(Date.Today, "yyyy/MM"), .txt年月From.Text)
                       Assert.Equal("", .lbl店舗NmFrom.Text)
                       Assert.False(.mblnERR_On)
                   End With
                   ' Shift+F1 opens the staff input box handled by the next step.
                   Return fncKey(13)
               End Function,
               Function() fncInputBox("9"),
               Function()
                   ' マスタに無い担当者は変わらない
                   If fncVisible() > 2 Then Return False
                   ' Staff 9 is not in the master, so the staff stays 1.
                   Assert.Equal(1L, gFrmプリント範囲.glngIni担当者)
                   Assert.Equal("担当者が登録されていません。", fncMsg())
                   Return fncKey(13)
               End Function,
               Function() fncInputBox("807"),
               Function()
                   If fncVisible() > 2 Then Return False
                   Assert.Equal(807L, gFrmプリント範囲.glngIni担当者)
                   ' Header item 8 shows the staff code padded to five digits: 807 becomes
                   ' "00807".
                   Assert.Equal("00807", gFrmプリント範囲.CntHP.mcntHP_NAME(8))
                   Return fncKey(1)
               End Function)
        ' After F1 the initial settings file must hold the new staff code.
        Assert.Contains("<Xml担当者>807</Xml担当者>", IO.File.ReadAllText(strSettings))
    End Sub

    <Fact>
    Public Sub RadioGroupEnabledInDefinition_ShowsItsOptions_NonNumericCommandChoosesPeriod()
        Dim strDef As String = fncApl("INI/MT2626_部門月間推移グラフ.xml")
        Dim encSJIS As Text.Encoding = Text.Encoding.GetEncoding("Shift_JIS")
        ' A start followed by F1 leaves the definition file in place for the edit below.
        subRun(Function() gFrmプリント範囲.Visible AndAlso fncKey(1))
        ' Changes the flag in the 期間指定 entry from 0 to 1, enabling the radio group, and writes the
        ' file back in Shift_JIS.
        IO.File.WriteAllText(strDef, IO.File.ReadAllText(strDef, encSJIS).Replace("NotUse,0,期間指定", "NotUse,1,期間指定"), encSJIS)
        subRunWith(False,
               Function() gFrmプリント範囲.Visible,
               Function()
                   ' テストホストのコマンドラインは数字でないので 期間指定
                   Dim opts = gFrmプリント範囲.Controls.OfType(Of GroupBox).SelectMany(Function(g) g.Controls.OfType(Of RadioButton)).Where(Function(r) r.Visible).ToList
                   Assert.Equal(6, opts.Count)
                   Assert.Equal("期間指定", opts.Single(Function(r) r.Checked).Text)
                   opts.First(Function(r) r.Text = "月　次").Checked = True
                   ' Checking 月次 must set the flag on entry 2 of the radio item data.
                   Assert.True(gudtラジオボックス項目Data(2).mblnchkNm3_Chk)
                   Return fncKey(1)
               End Function)
    End Sub

    ' 入力ボックスに入れて OK
    Private Function fncInputBox(ByVal strValue As String) As Boolean
        ' The input box is found as the visible form that has a text box and is not the range
        ' form.
        Dim frm As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso f.Controls.OfType(Of TextBox).Any AndAlso Not TypeOf f Is Frmプリント範囲.mFrmプリント範囲)
        If frm Is Nothing Then Return False
        frm.Controls.OfType(Of TextBox).First.Text = strValue
        frm.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
        Return True
    End Function
End Class
