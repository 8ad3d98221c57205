Imports System.IO
Imports System.Xml.Serialization
Imports Npgsql

''' <summary>
''' 共通処理：初期設定ファイル、データベース接続、メッセージ、ログ、書出しダイアログ
''' </summary>
Public Class clsCommDB

    ''' <summary>初期設定ファイル（INI\初期設定.xml）の内容</summary>
    Public Class XmlIniData
        ''' <summary>
        ''' Every value is held as a string, so readers convert it themselves, for example with CLng
        ''' for the staff number.
        ''' </summary>
        Public Xml会社 As String
        Public Xml店舗 As String
        Public Xml名称 As String
        Public Xml端末 As String
        Public Xml端末名称 As String
        Public Xml担当者 As String
        Public Xml複数起動 As String
        Public Xmlオラクル As String
        Public XmlCSV_READ_PATH As String
        Public XmlCSV_READ_PATHLast As String
        Public XmlCSV_READ_Last As String
        Public XmlCSV_WRITE_PATH As String
        Public XmlCSV_WRITE_PATHLast As String
        Public XmlCSV_WRITE_Last As String
        Public XmlEXCEL_PATH As String
        Public XmlPDF_PATH As String
        Public XmlLOG_PATH As String
        Public XmlLOG As String
        Public Xml端末Level As String
        Public Xml担当Level As String
        Public XmlメンテMode As String
        Public Xml実行チェック As String
        Public XmlSuperPassWord As String
        Public XmlPrintNo As String
        Public Xml検索 As String
        Public Xml処理店舗 As String
        Public Xmlプリンター As String
        Public Xml週開始曜日 As String
        Public Xml下代表示 As String
    End Class

    ''' <summary>
    ''' pfc共通開始 replaces this instance only on a successful read; otherwise this empty instance or
    ''' the last one read stays.
    ''' </summary>
    Public Xml初期設定 As New XmlIniData
    Public mstrPATH As String                   'アプリケーションフォルダ
    Public mcnnMate As NpgsqlConnection
    Public mintSYSDATE As Integer               'yyyyMMdd
    Public mintSYSDATE_Time As Integer          'HHmmss
    Public mstrMsg_1 As String
    Public gintSYS_TYPE As Integer = 0
    Public gstrUSER_ID As String = ""

    '書出しダイアログ
    Public mstrCSV_Write_Title As String
    Public mstrCSV_Write_Path As String
    Public mstrCSV_Write_Name As String
    Public mstrCSV_Write_Filter As String
    Public mstrCSV_Write_Filter_Chk As String
    Public mstrCSV_Write_File_Name As String
    Public mintCSV_Write_Status As Integer      '0:選択 1:使用中 2:フォルダなし 9:取消

    ''' <summary>
    ''' One serializer is reused for both reading and writing the settings file.
    ''' </summary>
    Private mserializer As New XmlSerializer(GetType(XmlIniData))

    Private Function fnc初期設定_File() As String
        ' mstrPATH must be set first, because Path.Combine throws on Nothing; pfc共通開始 turns that
        ' into False, while psb共通終了 lets it propagate.
        Return Path.Combine(mstrPATH, "INI", "初期設定.xml")
    End Function

    ''' <summary>初期設定ファイルを読む。無い・読めない時は False</summary>
    Public Function pfc共通開始() As Boolean
        ' Any failure, including a missing file or malformed XML, returns False and keeps the
        ' previous settings.
        Try
            Using sr As New StreamReader(fnc初期設定_File())
                Xml初期設定 = CType(mserializer.Deserialize(sr), XmlIniData)
            End Using
            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>初期設定ファイルへ書き戻す</summary>
    Public Sub psb共通終了()
        ' The file is overwritten completely with the whole current object.
        Using sw As New StreamWriter(fnc初期設定_File(), False)
            mserializer.Serialize(sw, Xml初期設定)
        End Using
    End Sub

    Public Function pfcDBOpen() As Boolean
        Try
            ' A new connection is built from the Xmlオラクル connection string on each call, and any
            ' open failure returns False.
            mcnnMate = New NpgsqlConnection(Xml初期設定.Xmlオラクル)
            mcnnMate.Open()
            Return True
        Catch
            Return False
        End Try
    End Function

    Public Sub pfcGetSysdate()
        ' Both values come from the database server clock as integers, so a time of 9:05:07
        ' becomes 90507 with no leading zero.
        Using cmd As New NpgsqlCommand("SELECT to_char(now(), 'YYYYMMDD')::int, to_char(now(), 'HH24MISS')::int", mcnnMate)
            Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                dr.Read()
                mintSYSDATE = dr.GetInt32(0)
                mintSYSDATE_Time = dr.GetInt32(1)
            End Using
        End Using
    End Sub

    ''' <summary>メッセージ表から intFrom～intTo の最初のメッセージを mstrMsg_1 へ</summary>
    Public Function FncGET_MSG(ByVal intFrom As Integer, ByVal intTo As Integer) As Boolean
        ' The message is cleared first, so a miss leaves it empty rather than stale.
        mstrMsg_1 = ""
        Using cmd As New NpgsqlCommand("SELECT msg_text FROM msg WHERE msg_no BETWEEN @f AND @t ORDER BY msg_no", mcnnMate)
            cmd.Parameters.AddWithValue("f", intFrom)
            cmd.Parameters.AddWithValue("t", intTo)
            ' ExecuteScalar takes the first row, which is the lowest msg_no in the range, and no
            ' row gives Nothing and a False result.
            Dim obj As Object = cmd.ExecuteScalar()
            If obj Is Nothing Then Return False
            mstrMsg_1 = CStr(obj)
        End Using
        Return True
    End Function

    ''' <summary>ログファイル（初期設定の LOG_PATH\LOG）へ日時付きで 1 行追加</summary>
    Public Sub psbログ出力(ByVal strLog As String)
        Dim strDir As String = Path.Combine(mstrPATH, Xml初期設定.XmlLOG_PATH)
        ' CreateDirectory does nothing if the folder already exists.
        Directory.CreateDirectory(strDir)
        ' Each line is the timestamp, a comma and the text, followed by CRLF.
        File.AppendAllText(Path.Combine(strDir, Xml初期設定.XmlLOG), Format(Now, "yyyy/MM/dd HH:mm:ss") & "," & strLog & vbCrLf)
    End Sub

    ''' <summary>保存ダイアログで書出しファイルを選ぶ（結果は mintCSV_Write_Status）</summary>
    Public Sub pfcCSV_Write_Main()
        ' The target folder is relative to the application folder, and status 2 is set without
        ' showing the dialog when that folder does not exist.
        Dim strDir As String = Path.Combine(mstrPATH, mstrCSV_Write_Path)

        mstrCSV_Write_File_Name = ""
        If Directory.Exists(strDir) = False Then
            mintCSV_Write_Status = 2
            Exit Sub
        End If
        Using dlg As New SaveFileDialog
            dlg.Title = mstrCSV_Write_Title
            dlg.InitialDirectory = strDir
            dlg.FileName = mstrCSV_Write_Name
            dlg.Filter = mstrCSV_Write_Filter
            If dlg.ShowDialog() <> DialogResult.OK Then
                ' Closing the dialog without OK gives status 9 and an empty file name.
                mintCSV_Write_Status = 9
                Exit Sub
            End If
            mstrCSV_Write_File_Name = dlg.FileName
        End Using
        ' The extension check ignores case, so "data.CSV" is kept for ".csv" while "data" becomes
        ' "data.csv".
        If mstrCSV_Write_File_Name.ToUpper.EndsWith(mstrCSV_Write_Filter_Chk.ToUpper) = False Then
            mstrCSV_Write_File_Name &= mstrCSV_Write_Filter_Chk
        End If
        mintCSV_Write_Status = 0
        ' An existing file is opened exclusively and closed at once, which only tests access;
        ' status 1 means another process holds it.
        If File.Exists(mstrCSV_Write_File_Name) Then
            Try
                Using fs As New FileStream(mstrCSV_Write_File_Name, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
                End Using
            Catch
                mintCSV_Write_Status = 1
            End Try
        End If
    End Sub

End Class
