Namespace cntFkeyPanel

    ''' <summary>
    ''' ファンクションキーパネル：メッセージ行、進捗バー、F1～F12 と Shift+F1～F12（13～24）のボタン
    ''' </summary>
    Public Class cntFkeyPanel
        Inherits UserControl

        ''' <summary>
        ''' Index 1 to 12 is F1 to F12 and 13 to 24 is Shift+F1 to F12; index 0 is reset by
        ''' mcntFP_Init but has no button. The arrays take effect on screen only through
        ''' cntsubFP_Disp.
        ''' </summary>
        Public mcntFPintF_FUNC(24) As Boolean       'キー使用可
        Public mcntFPstrL_NAME(24) As String        'キー名
        Public mcntFPstrB_NAME(24) As String        'ボタン名
        Public mcntFPcolBColor(24) As Color
        Public mcntFPcolFColor(24) As Color
        Public mcntFPstrMsg As String
        ''' <summary>
        ''' These values are read only by cntsubFP_Disp(6), which turns them into the bar's Maximum
        ''' and Value.
        ''' </summary>
        Public mcntFPintPbar(1) As Integer          '(0) 段数 (1) 位置

        ''' <summary>
        ''' The argument is the key number, 1 to 24, exactly as accepted by cntFkey_Down_Chk.
        ''' </summary>
        Public Event cntFkey_Down(ByVal e As Integer)

        Private mbtnKey(24) As Button
        Private mlblMsg As New Label
        Private mpbr As New ProgressBar

        Public Sub New()
            Dim i As Integer
            Me.Size = New Size(1012, 92)
            mlblMsg.SetBounds(4, 2, 760, 20)
            mlblMsg.BorderStyle = BorderStyle.Fixed3D
            mlblMsg.BackColor = Color.White
            mlblMsg.ForeColor = Color.Black
            mpbr.SetBounds(770, 2, 236, 20)
            Me.Controls.Add(mlblMsg)
            Me.Controls.Add(mpbr)
            For i = 1 To 24
                mbtnKey(i) = New Button
                ' Tag holds the key number, so one shared Click handler can tell which key was
                ' pressed.
                mbtnKey(i).Tag = i
                mbtnKey(i).TabStop = False
                If i <= 12 Then
                    ' Buttons sit 84 px apart: F1 starts at x = 4 and F12 at 4 + 11 × 84 = 928,
                    ' ending at 1010, inside the 1012 px width.
                    mbtnKey(i).SetBounds(4 + (i - 1) * 84, 24, 82, 38)
                Else
                    ' Shift keys use the same columns as F1 to F12, on a lower and shorter row
                    ' with a smaller font.
                    mbtnKey(i).SetBounds(4 + (i - 13) * 84, 64, 82, 26)
                    mbtnKey(i).Font = New Font(Me.Font.FontFamily, 7.5!)
                End If
                AddHandler mbtnKey(i).Click, AddressOf btnKey_Click
                Me.Controls.Add(mbtnKey(i))
            Next
            ' The buttons keep their default look until cntsubFP_Disp(1) is called.
            mcntFP_Init()
        End Sub

        ''' <summary>設定をすべて消す</summary>
        Public Sub mcntFP_Init()
            Dim i As Integer
            For i = 0 To 24
                mcntFPintF_FUNC(i) = False
                mcntFPstrL_NAME(i) = ""
                mcntFPstrB_NAME(i) = ""
                mcntFPcolBColor(i) = Color.LightGray
                mcntFPcolFColor(i) = Color.Black
            Next
            mcntFPstrMsg = ""
            mcntFPintPbar(0) = 0
            mcntFPintPbar(1) = 0
        End Sub

        ''' <summary>1:キー表示 5:メッセージ表示 6:進捗バー表示</summary>
        Public Sub cntsubFP_Disp(ByVal intType As Integer)
            Dim i As Integer
            Select Case intType
                Case 1
                    For i = 1 To 24
                        With mbtnKey(i)
                            .Visible = (mcntFPstrB_NAME(i) <> "")
                            ' With L_NAME "F1", key 1 shows "F1", a line break, then B_NAME, while
                            ' key 13 shows "Shift+F1 " and then B_NAME on a single line.
                            .Text = IIf(i > 12, "Shift+" & Trim(mcntFPstrL_NAME(i)) & " ", mcntFPstrL_NAME(i) & vbCrLf) & mcntFPstrB_NAME(i)
                            .Enabled = mcntFPintF_FUNC(i)
                            .BackColor = mcntFPcolBColor(i)
                            .ForeColor = mcntFPcolFColor(i)
                        End With
                    Next
                Case 5
                    mlblMsg.Text = mcntFPstrMsg
                    ' Refresh paints at once, so the message appears during long work without
                    ' waiting for the message loop.
                    mlblMsg.Refresh()
                Case 6
                    mpbr.Maximum = Math.Max(1, mcntFPintPbar(0))
                    ' Maximum is kept at least 1 and Value is clamped into 0..Maximum: with 0
                    ' steps and position 5, Maximum is 1 and Value is 1.
                    mpbr.Value = Math.Max(0, Math.Min(mpbr.Maximum, mcntFPintPbar(1)))
                    mpbr.Refresh()
            End Select
        End Sub

        ''' <summary>使用可のキーなら cntFkey_Down を起こす</summary>
        Public Sub cntFkey_Down_Chk(ByVal intKey As Integer)
            ' Buttons and any other caller all pass through this check, so a key outside 1 to 24
            ' or a disabled key is ignored.
            If intKey >= 1 AndAlso intKey <= 24 AndAlso mcntFPintF_FUNC(intKey) Then
                RaiseEvent cntFkey_Down(intKey)
                ' Mono は閉じたダイアログにキー入力を残すので、表示中のフォームへ戻す
                Dim frm As Form = Me.FindForm()
                ' Focus is moved only if the form still exists and is visible after the handlers
                ' have run.
                If frm IsNot Nothing AndAlso frm.Visible Then
                    If frm.ActiveControl IsNot Nothing Then frm.ActiveControl.Focus() Else frm.Focus()
                End If
            End If
        End Sub

        Private Sub btnKey_Click(ByVal sender As Object, ByVal e As EventArgs)
            cntFkey_Down_Chk(CInt(CType(sender, Button).Tag))
        End Sub
    End Class

End Namespace
