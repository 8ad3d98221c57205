''' <summary>
''' 日付管理：日付範囲の日数、締日で締めた月の範囲（日付は yyyyMMdd）
''' </summary>
Public Class cls日付管理
    Public mint週開始 As Integer
    Public mint期首 As Integer
    Public mint締日 As Integer
    Public mintStartDate As Integer
    Public mintEndDate As Integer
    Public mint通算日数 As Integer
    Public mintStart月日付 As Integer
    Public mintEnd月日付 As Integer

    Private Function fncDate(ByVal intDate As Integer) As Date
        ' The integer is split by digits, so 20310615 gives 2031, 6 and 15; an impossible day such
        ' as 20310231 makes the Date constructor throw.
        Return New Date(intDate \ 10000, (intDate \ 100) Mod 100, intDate Mod 100)
    End Function

    ''' <summary>mintStartDate～mintEndDate の日数（両端を含む）</summary>
    Public Function Fnc日付範囲取得() As Boolean
        ' Both ends are counted: 20310601 to 20310630 is 29 days apart, plus 1 gives 30.
        mint通算日数 = CInt((fncDate(mintEndDate) - fncDate(mintStartDate)).TotalDays) + 1
        Return True
    End Function

    ' 月初 dtMonth の月の締日（月末を超えない）
    Private Function fnc締日(ByVal dtMonth As Date) As Date
        ' The closing day is cut back to the month's last day, so a closing day of 30 in February
        ' 2031 gives min(30, 28) = 28, which is 2031/02/28.
        Return dtMonth.AddDays(Math.Min(mint締日, Date.DaysInMonth(dtMonth.Year, dtMonth.Month)) - 1)
    End Function

    ''' <summary>mintStartDate の月を締日で締めた範囲（0・31 は暦月、20 は前月 21 日～当月 20 日）</summary>
    Public Function Fnc年月範囲取得() As Boolean
        Dim dtMonth As Date = fncDate(mintStartDate)
        Dim dtEnd As Date

        dtMonth = New Date(dtMonth.Year, dtMonth.Month, 1)
        If mint締日 <= 0 OrElse mint締日 >= 31 Then
            dtEnd = dtMonth.AddMonths(1).AddDays(-1)
            mintStart月日付 = CInt(dtMonth.ToString("yyyyMMdd"))
        Else
            dtEnd = fnc締日(dtMonth)
            ' The period starts the day after the previous month's closing day: with a closing day
            ' of 20 and a start date of 20310615, the end is 20310620 and the start is 20310520 +
            ' 1 day = 20310521.
            mintStart月日付 = CInt(fnc締日(dtMonth.AddMonths(-1)).AddDays(1).ToString("yyyyMMdd"))
        End If
        mintEnd月日付 = CInt(dtEnd.ToString("yyyyMMdd"))
        Return True
    End Function
End Class
