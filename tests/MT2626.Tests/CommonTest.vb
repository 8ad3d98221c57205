Imports System.IO

''' <summary>共通処理・日付管理・コマンドライン</summary>
Public Class CommonTest

    ''' <summary>
    ''' The three cases cover a closing day of 31, which gives the calendar month; 20, which spans
    ''' two months; and 30, which is clamped to 28 in February 2031.
    ''' </summary>
    <Theory>
    <InlineData(31, 20310601, 20310630)>
    <InlineData(20, 20310521, 20310620)>
    <InlineData(30, 20310131, 20310228)>
    Public Sub Month_IsClosedOnTheClosingDay(ByVal int締日 As Integer, ByVal intStart As Integer, ByVal intEnd As Integer)
        ' The start date is the first of the expected end month: 20310620 \ 100 × 100 + 1 =
        ' 20310601.
        Dim obj As New cls日付管理 With {.mint締日 = int締日, .mintStartDate = (intEnd \ 100) * 100 + 1}
        obj.Fnc年月範囲取得()
        Assert.Equal(intStart, obj.mintStart月日付)
        Assert.Equal(intEnd, obj.mintEnd月日付)
        ' The computed period is fed back into Fnc日付範囲取得, and the day count is checked against
        ' ParseExact, so 5/21 to 6/20 must give 31.
        obj.mintStartDate = obj.mintStart月日付
        obj.mintEndDate = obj.mintEnd月日付
        obj.Fnc日付範囲取得()
        Assert.Equal((Date.ParseExact(CStr(intEnd), "yyyyMMdd", Nothing) - Date.ParseExact(CStr(intStart), "yyyyMMdd", Nothing)).Days + 1, obj.mint通算日数)
    End Sub

    <Fact>
    Public Sub Settings_MissingFileOrWrongPassword_Fail_MessagesComeFromTheTable()
        ' The program's folder is a temporary one, so deleting 初期設定.xml there makes pfc共通開始 fail
        ' without touching the copy shipped with the test build.
        Dim strDir As String = Path.Combine(Path.GetTempPath(), "mt2626test")
        Directory.CreateDirectory(Path.Combine(strDir, "INI"))
        Dim obj As New clsCommDB With {.mstrPATH = strDir}
        File.Delete(Path.Combine(strDir, "INI", "初期設定.xml"))
        Assert.False(obj.pfc共通開始())
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "INI", "初期設定.xml"), Path.Combine(strDir, "INI", "初期設定.xml"))
        Assert.True(obj.pfc共通開始())
        ' This needs the database described in the shipped 初期設定.xml to be reachable, because the
        ' message text is read from it.
        Assert.True(obj.pfcDBOpen())
        Assert.True(obj.FncGET_MSG(17, 17))
        Assert.Equal("入力に誤りがあります。確認してください。", obj.mstrMsg_1)
        Assert.False(obj.FncGET_MSG(1, 2))
        ' The connection is closed first so that pfcDBOpen really reconnects, this time using the
        ' altered password.
        obj.mcnnMate.Close()
        obj.Xml初期設定.Xmlオラクル = obj.Xml初期設定.Xmlオラクル.Replace("Password=mt2626", "Password=wrong")
        Assert.False(obj.pfcDBOpen())
    End Sub

    <Fact>
    Public Sub CommandLine_FirstFieldChoosesThePeriodRadio()
        Dim frm As New mFrmMT2626
        ' subCommand_処理 is not public, so it is reached through reflection.
        Dim sub処理 As Reflection.MethodInfo = GetType(mFrmMT2626).GetMethod("subCommand_処理", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        gFrmプリント範囲 = New Frmプリント範囲.mFrmプリント範囲
        ' Only "3" selects option 3; a non-numeric value, a wrong number and a missing value
        ' (Nothing) all select option 6.
        For Each strArg As String In {"3", "abc", "9", ""}
            Dim udtRadio(2) As udtチェックボックス項目Data
            udtRadio(2).mintFlag = C_入力可
            ' The test reads the results back from udtRadio, so it relies on the form keeping this
            ' very array.
            gFrmプリント範囲.gudtラジオボックス項目Data = udtRadio
            gudtCommandData(1).mstrConnand = If(strArg = "", Nothing, strArg)
            sub処理.Invoke(frm, Nothing)
            Assert.Equal(strArg = "3", udtRadio(2).mblnchkNm3_Chk)
            Assert.Equal(strArg <> "3", udtRadio(2).mblnchkNm6_Chk)
        Next
        ' ラジオ 2 が使えない定義では何も選ばない
        Dim udtOff(2) As udtチェックボックス項目Data
        gFrmプリント範囲.gudtラジオボックス項目Data = udtOff
        gudtCommandData(1).mstrConnand = "3"
        sub処理.Invoke(frm, Nothing)
        Assert.False(udtOff(2).mblnchkNm3_Chk)
        frm.Dispose()
    End Sub
End Class
