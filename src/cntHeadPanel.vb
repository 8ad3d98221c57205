Namespace cntHeadPanel

    ''' <summary>
    ''' ヘッダーパネル：タイトル、名称、バージョン、店舗・端末・担当者番号、プリンター
    ''' </summary>
    Public Class cntHeadPanel
        Inherits UserControl

        ''' <summary>
        ''' Element 0 is the title and 1 to 11 are the lower line; callers set these, then call
        ''' mcntHP_Disp.
        ''' </summary>
        Public mcntHP_NAME(11) As String
        Private mlblTitle As New Label
        ''' <summary>
        ''' Element 0 is never created, because the title uses mlblTitle instead.
        ''' </summary>
        Private mlblName(11) As Label

        Public Sub New()
            Dim i As Integer
            Me.Size = New Size(1012, 56)
            Me.BackColor = Color.Navy
            mlblTitle.SetBounds(8, 4, 600, 26)
            mlblTitle.Font = New Font(Me.Font.FontFamily, 15, FontStyle.Bold)
            mlblTitle.ForeColor = Color.White
            Me.Controls.Add(mlblTitle)
            For i = 1 To 11
                mlblName(i) = New Label
                mlblName(i).AutoSize = True
                mlblName(i).ForeColor = Color.White
                Me.Controls.Add(mlblName(i))
            Next
            mcntHP_Init()
        End Sub

        ''' <summary>
        ''' This clears only the strings; the labels keep their old text until mcntHP_Disp is
        ''' called.
        ''' </summary>
        Public Sub mcntHP_Init()
            Dim i As Integer
            For i = 0 To 11
                mcntHP_NAME(i) = ""
            Next
        End Sub

        ''' <summary>設定された名称を表示する（0 はタイトル、1～11 は下段に順に並べる）</summary>
        Public Sub mcntHP_Disp()
            Dim i As Integer
            Dim intX As Integer = 8
            mlblTitle.Text = mcntHP_NAME(0)
            For i = 1 To 11
                mlblName(i).Text = mcntHP_NAME(i)
                mlblName(i).Location = New Point(intX, 34)
                ' An empty name takes no room, so the next label starts at the same x: a first
                ' name 50 px wide puts the second at 8 + 50 + 6 = 64.
                If mcntHP_NAME(i) <> "" Then intX += mlblName(i).PreferredWidth + 6
            Next
        End Sub
    End Class

End Namespace
