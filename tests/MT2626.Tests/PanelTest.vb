''' <summary>ファンクションキーパネル：使用可のキーだけが cntFkey_Down を起こし、ボタンのクリックも同じ</summary>
Public Class PanelTest
    <Fact>
    Public Sub OnlyKeysInUseFire_ButtonClickFiresItsKey()
        Dim intFired As New List(Of Integer)
        Using pnl As New cntFkeyPanel.cntFkeyPanel
            AddHandler pnl.cntFkey_Down, Sub(e) intFired.Add(e)
            ' Index 1 is both in use and named; index 3 only gets a name, so its key press must
            ' not fire and its button must end disabled.
            pnl.mcntFPintF_FUNC(1) = True : pnl.mcntFPstrB_NAME(1) = "終了"
            pnl.mcntFPstrB_NAME(3) = "中止"
            pnl.mcntFPintF_FUNC(13) = True : pnl.mcntFPstrL_NAME(13) = "F1 " : pnl.mcntFPstrB_NAME(13) = "担当者"
            pnl.cntsubFP_Disp(1)
            pnl.cntFkey_Down_Chk(3)
            pnl.cntFkey_Down_Chk(1)
            ' Index 13 is reached by a click, not by a key; its caption joins a Shift prefix, the
            ' label and the name, so the fired list must read 1 then 13.
            pnl.Controls.OfType(Of Button).First(Function(b) b.Text = "Shift+F1 担当者").PerformClick()
            Assert.Equal({1, 13}, intFired)
            Assert.False(pnl.Controls.OfType(Of Button).First(Function(b) b.Text.EndsWith("中止")).Enabled)
        End Using
    End Sub
End Class
