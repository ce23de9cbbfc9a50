Option Explicit On
Option Strict On

Public Class frmGraph
    Dim Plot As Bitmap = New Bitmap(640, 347)
    Dim Canvas As Graphics = Graphics.FromImage(Plot)
    Private Sub frmGraph_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        GraphShowing = False
        SaveWindowPos(Me)
        Me.Dispose()
    End Sub

    Private Sub frmGraph_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GetWindowPos(Me)
        PictureBox1.Image = Plot
        DrawGraph()
        ' Set before the flag, so an open graph always has a plot target.
        PlotGraph = New PlotPixelDelegate(AddressOf _PlotGraph)
        GraphShowing = True
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    End Sub
    Private Sub DrawGraph()
        ' Static, so each frame reuses the same pens and font instead of leaking new ones.
        Static HorzPen As New Pen(Color.Yellow, 2)
        Static VertPen As New Pen(Color.Green, 1)
        Canvas.DrawLine(HorzPen, 50, 328, 640, 328)
        Canvas.DrawLine(HorzPen, 50, 0, 50, 328)
        Dim hi As Integer
        For hi = 0 To 600
        Next
        Static DBFont As New Font("Arial", 9, FontStyle.Regular)
        Canvas.DrawString("0 dB", DBFont, Brushes.White, 5, 0)
        ' Half the form's font height centres the line on its label.
        Canvas.DrawLine(VertPen, 50, 0 + Font.Height \ 2, Plot.Width, 0 + Font.Height \ 2)
        Canvas.DrawString("-3 dB", DBFont, Brushes.White, 5, 81)
        Canvas.DrawLine(VertPen, 50, 81 + Font.Height \ 2, Plot.Width, 81 + Font.Height \ 2)
        Canvas.DrawString("-6 dB", DBFont, Brushes.White, 5, 163)
        Canvas.DrawLine(VertPen, 50, 163 + Font.Height \ 2, Plot.Width, 163 + Font.Height \ 2)
        Canvas.DrawString("-12 dB", DBFont, Brushes.White, 5, 244)
        Canvas.DrawLine(VertPen, 50, 244 + Font.Height \ 2, Plot.Width, 244 + Font.Height \ 2)
        Canvas.DrawString("-24 dB", DBFont, Brushes.White, 5, 315)
        Canvas.DrawLine(VertPen, 50, 315 + Font.Height \ 2, Plot.Width, 315 + Font.Height \ 2)
        Dim x As Integer = 50
        Do
            Canvas.DrawLine(VertPen, x, 0, x, 325)
            x += 30
        Loop While x <= 640
    End Sub
    Public Sub _PlotGraph(ByVal M() As Double)
        Static LastFrame(4096) As Double
        Static WhitePixel As New Bitmap(1, 1)
        Static BlackPixel As New Bitmap(1, 1)
        WhitePixel.SetPixel(0, 0, Color.White)
        BlackPixel.SetPixel(0, 0, Color.Black)
        Dim Peak As Double
        Peak = nspdMax(M, 2048)
        ' The peak reaches row 0. A peak of 0.5 gives a factor of 654, so a value of 0.25 plots at
        ' row 163. A silent block (peak 0) is left unscaled and plots on the bottom row.
        If Peak > 0 Then nspdbMpy1(327 / Peak, M, 2048)
        DrawGraph()
        Dim x As Integer = 50
        Do
            ' On any failure, LastFrame keeps the old values and the picture is not refreshed.
            Try
                ' The old point is blacked out first, so a point that has not moved stays white.
                Canvas.DrawImage(BlackPixel, x, 327 - CInt(LastFrame(x)))
                Canvas.DrawImage(WhitePixel, x, 327 - CInt(M(x)))
            Catch
                Exit Sub
            End Try
            x += 1
        Loop While x <= 320

        ' Saves this frame so the next call can erase it. M needs at least 4096 values.
        Array.Copy(M, LastFrame, 4096)
        PictureBox1.Image = Plot
    End Sub
End Class
