Namespace Global.NnsTextBox

    ''' <summary>プリント範囲の入力項目に使うテキストボックス</summary>
    Public Class NnsTextBox
        Inherits TextBox
    End Class

End Namespace
