' Stand-in for the MSChart 2.0 ActiveX control (AxMSChart20Lib.AxMSChart), which can't be had
' here. It keeps the data grid the graph form fills and paints each column as a line over the
' rows, with the row labels under it.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace AxMSChart20Lib

    Public Class AxMSChart
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly mcolLine() As Color = {Color.Red, Color.MediumBlue, Color.ForestGreen, Color.DarkOrange}
        Private mstrData(,) As String = New String(0, 0) {}
        Public ReadOnly DataGrid As New ChartDataGrid

        ''' <summary>
        ''' DataSource and OcxState are only stored here and change nothing on screen, whereas in
        ''' MSChart a data source fills the grid and OcxState restores the design-time settings.
        ''' </summary>
        Public Property DataSource As Object
        Public Property OcxState As AxHost.State
        Public Property Row As Integer
        Public Property Column As Integer

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
        End Sub

        Public Property RowCount As Integer
            Get
                Return mstrData.GetLength(0) - 1
            End Get
            Set(ByVal value As Integer)
                Resize_Grid(value, ColumnCount)
            End Set
        End Property

        Public Property ColumnCount As Integer
            Get
                Return mstrData.GetLength(1) - 1
            End Get
            Set(ByVal value As Integer)
                Resize_Grid(RowCount, value)
            End Set
        End Property

        ' 現在の Row, Column のセル
        Public Property Data As String
            Get
                Return mstrData(Row, Column)
            End Get
            Set(ByVal value As String)
                mstrData(Row, Column) = value
                Invalidate()
            End Set
        End Property

        Private Sub Resize_Grid(ByVal intRows As Integer, ByVal intCols As Integer)
            Dim strNew(intRows, intCols) As String
            For r As Integer = 0 To Math.Min(intRows, RowCount)
                For c As Integer = 0 To Math.Min(intCols, ColumnCount)
                    strNew(r, c) = mstrData(r, c)
                Next
            Next
            mstrData = strNew
            DataGrid.Resize_Labels(intRows)
            Invalidate()
        End Sub

        Private Function Value(ByVal r As Integer, ByVal c As Integer) As Double
            Dim dbl As Double
            Double.TryParse(mstrData(r, c), dbl)
            Return dbl
        End Function

        ''' <summary>
        ''' This stub always draws each column as a line, with an axis that covers at least 0 to 1,
        ''' whereas MSChart draws whatever chart type and axis scale it has been set to.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim rect As New Rectangle(60, 20, Width - 80, Height - 60)
            g.DrawRectangle(Pens.Gray, rect)
            If RowCount < 1 OrElse ColumnCount < 1 Then Return

            Dim dblMin As Double = 0, dblMax As Double = 1
            For r As Integer = 1 To RowCount
                For c As Integer = 1 To ColumnCount
                    dblMin = Math.Min(dblMin, Value(r, c))
                    dblMax = Math.Max(dblMax, Value(r, c))
                Next
            Next
            Dim fnt As Font = Font
            g.DrawString(dblMax.ToString("#,0"), fnt, Brushes.Black, 2, rect.Top - 6)
            g.DrawString(dblMin.ToString("#,0"), fnt, Brushes.Black, 2, rect.Bottom - 6)

            Dim sngStep As Single = CSng(rect.Width / Math.Max(1, RowCount - 1))
            For c As Integer = 1 To ColumnCount
                Dim pts(RowCount - 1) As PointF
                For r As Integer = 1 To RowCount
                    pts(r - 1) = New PointF(rect.Left + (r - 1) * sngStep,
                        CSng(rect.Bottom - (Value(r, c) - dblMin) / (dblMax - dblMin) * rect.Height))
                Next
                Using pen As New Pen(mcolLine((c - 1) Mod mcolLine.Length), 2)
                    If pts.Length > 1 Then g.DrawLines(pen, pts) Else g.DrawEllipse(pen, pts(0).X - 2, pts(0).Y - 2, 4, 4)
                End Using
            Next
            ' 行ラベル（重ならないよう間引いて表示）
            Dim sngLabel As Single = g.MeasureString(DataGrid.RowLabel(1, 1) & "", fnt).Width + 8
            Dim intEvery As Integer = Math.Max(1, CInt(Math.Ceiling(sngLabel / Math.Max(1, sngStep))))
            For r As Integer = 1 To RowCount Step intEvery
                g.DrawString(DataGrid.RowLabel(r, 1), fnt, Brushes.Black, rect.Left + (r - 1) * sngStep - sngLabel / 2 + 4, rect.Bottom + 4)
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class ChartDataGrid
        Private mstrLabel() As String = New String(0) {}

        Friend Sub Resize_Labels(ByVal intRows As Integer)
            ReDim Preserve mstrLabel(intRows)
        End Sub

        ' n はラベルの段（ここでは 1 段のみ保持）
        Public Property RowLabel(ByVal row As Integer, ByVal n As Integer) As String
            Get
                Return mstrLabel(row)
            End Get
            Set(ByVal value As String)
                mstrLabel(row) = value
            End Set
        End Property
    End Class

End Namespace
