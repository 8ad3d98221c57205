''' <summary>
''' Starts the program and checks the range form: its caption, the visible store, month and
''' department fields, the hidden date field, the store label and the current month as default. F1
''' closes it, and the screen definition file must then exist.
''' </summary>
Public Class StartTest
    <Fact>
    Public Sub Start_ShowsRangeFormWithHeaderAndDefaultItems()
        Dim strHeader As String = Nothing
        subRun(Function() gFrmプリント範囲.Visible,
               Function()
                   With gFrmプリント範囲
                       Assert.Equal("MT2626部門月間推移グラフ", .Text)
                       Assert.True(.txt店舗From.Visible And .txt年月From.Visible And .txt部門To.Visible)
                       Assert.False(.txt日付From.Visible)
                       Assert.Equal("店舗コード*:", .lbl店舗.Text)
                       Assert.Equal(Format(Date.Today, "yyyy/MM"), .txt年月From.Text)
                   End With
                   Return True
               End Function,
               Function() fncKey(1))
        Assert.True(IO.File.Exists(fncApl("INI/MT2626_部門月間推移グラフ.xml")))
    End Sub
End Class
