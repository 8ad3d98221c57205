Imports Npgsql

''' <summary>
''' コード・名称マスタ（店舗、大分類、分類、部門、担当者、仕入先、メーカー、クラス、商品、得意先、レジ）
''' </summary>
Public Class clsマスタ
    ''' <summary>
    ''' Both classes use mcnnMate as they find it and never open it, so the caller must assign an
    ''' open connection before calling any query method.
    ''' </summary>
    Public mcnnMate As NpgsqlConnection
    Public mobjcommDB As clsCommDB
    ''' <summary>
    ''' The table name is put straight into the SQL text rather than passed as a parameter, so it
    ''' must name a table that has the columns code and name.
    ''' </summary>
    Private mstrTable As String

    Public Sub New(ByVal strTable As String)
        mstrTable = strTable
    End Sub

    ''' <summary>コードの名称。マスタに無い時は Nothing</summary>
    Public Function fnc名称_get(ByVal lngCode As Long) As String
        Using cmd As New NpgsqlCommand("SELECT name FROM " & mstrTable & " WHERE code = @code", mcnnMate)
            cmd.Parameters.AddWithValue("code", lngCode)
            ' ExecuteScalar returns the first column of the first row, so duplicate codes give
            ' whichever row comes first, and no row gives Nothing.
            Return CType(cmd.ExecuteScalar(), String)
        End Using
    End Function
End Class

''' <summary>
''' システムマスタ（会社ごとの期首月・締日）
''' </summary>
Public Class clsシステム
    Public Structure udtSYSTM
        Public mintKAISYA As Integer
        Public mintHAJIME As Integer        '期首月
        Public mintSIME As Integer          '締日
    End Structure

    Public mcnnMate As NpgsqlConnection
    Public mobjcommDB As clsCommDB
    ''' <summary>
    ''' Only element 0 is used: the caller sets its mintKAISYA, and fncシステム_get fills in the other
    ''' two fields.
    ''' </summary>
    Public mudtSYSTM(0) As udtSYSTM

    Public Sub subシステム_Clear_All()
        ' ReDim gives a fresh element with every field zero, including mintKAISYA, so the company
        ' must be set again before the next read.
        ReDim mudtSYSTM(0)
    End Sub

    ''' <summary>mudtSYSTM(0).mintKAISYA の行を読む。無い時は False</summary>
    Public Function fncシステム_get() As Boolean
        Using cmd As New NpgsqlCommand("SELECT hajime, sime FROM systm WHERE kaisya = @kaisya", mcnnMate)
            cmd.Parameters.AddWithValue("kaisya", mudtSYSTM(0).mintKAISYA)
            Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                ' When there is no row, mintHAJIME and mintSIME keep whatever values they held
                ' before the call.
                If dr.Read() = False Then Return False
                mudtSYSTM(0).mintHAJIME = dr.GetInt32(0)
                mudtSYSTM(0).mintSIME = dr.GetInt32(1)
            End Using
        End Using
        Return True
    End Function
End Class
