''' <summary>マスタ取得フォーム（呼び出し元は接続を渡すだけ）</summary>
Public Class FrmMs_Get
    Inherits Form

    ''' <summary>
    ''' The caller assigns this connection; the form's own code never sets it.
    ''' </summary>
    Public mcnnMate As Npgsql.NpgsqlConnection
End Class
