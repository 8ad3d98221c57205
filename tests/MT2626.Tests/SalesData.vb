''' <summary>
''' テスト用の売上：2031/06（今年）と 2030/06（前年）、店舗 801・802、部門 901・902、範囲外の日も少し
''' </summary>
Public Class SalesData
    Implements IDisposable

    Public Sub New()
        ' Dispose runs first, so rows left by an earlier run are deleted before the insert.
        Dispose()
        ' 32 days from 2031-05-31 to 2031-07-01, crossed with 3 store/department rows, give 96
        ' rows, one day on each side of June. The 30 prior-year June days are for 801/901 only.
        subSQL("INSERT INTO tenpo VALUES (801, 'テスト店A'); INSERT INTO tanto VALUES (807, 'テスト担当');" &
            "INSERT INTO urtzm (gdate, tenpo, bumon, uriall_kosu, uriall_urkei, uriall_sori, sirall_dkei, yos_b_urkei, yos_b_sori, yos_b_dkei) " &
            "SELECT to_char(d, 'YYYYMMDD')::int, t, b, k, u, s, s * 2, y, y / 4, y / 2 FROM generate_series('2031-05-31'::date, '2031-07-01', '1 day') d, " &
            "(VALUES (801, 901, 2, 10000, 3000, 9000), (801, 902, 1, 5000, 1000, 0), (802, 901, 5, 50000, 9000, 40000)) v(t, b, k, u, s, y);" &
            "INSERT INTO urtzm (gdate, tenpo, bumon, uriall_kosu, uriall_urkei, uriall_sori, sirall_dkei) " &
            "SELECT to_char(d, 'YYYYMMDD')::int, 801, 901, 1, 8000, 2000, 6000 FROM generate_series('2030-06-01'::date, '2030-06-30', '1 day') d")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Besides deleting the test rows, this sets systm.sime back to 31 for kaisya 1.
        subSQL("DELETE FROM urtzm WHERE tenpo IN (801, 802); DELETE FROM tenpo WHERE code = 801; DELETE FROM tanto WHERE code = 807; UPDATE systm SET sime = 31 WHERE kaisya = 1")
    End Sub
End Class
