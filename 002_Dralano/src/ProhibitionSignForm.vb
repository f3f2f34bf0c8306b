''' <summary>
''' Shows a borderless window whose black background is keyed out, leaving only a painted
''' prohibition sign: a white disc in a thick red ring with a red diagonal bar. Load removes the
''' border before Paint sizes, clips and draws the sign, and a click closes the window.
''' </summary>
Public Class ProhibitionSignForm

    'Close
    Private Sub ProhibitionSignForm_Click(sender As Object, e As EventArgs) Handles Me.Click
        Me.Close()
    End Sub

    'Paint
    Private Sub ProhibitionSignForm_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        ' Re-keying the background colour on each paint keeps the unpainted area invisible.
        Me.TransparencyKey = Me.BackColor
        Me.Width = 316
        Me.Height = 338
        Dim dif As Single = Me.Width - Me.ClientSize.Width
        Dim dif1 As Single = Me.Height - Me.ClientSize.Height
        ' With no border, dif and dif1 are 0, so rad = 316/2 - 30 = 128 and the disc is 246 pixels
        ' wide.
        Dim rad As Integer = Me.Width / 2 - (dif1 + 30)
        Dim cx As Integer = 36
        Dim cy As Integer = 48
        Dim rect As New Rectangle(dif / 2, dif1 - dif / 2, Me.ClientSize.Width - dif, Me.ClientSize.Height - dif1)
        Me.Region = New Region(rect)
        Dim blackPen As New Pen(Brushes.Red, 40)
        Dim blackPen1 As New Pen(Brushes.Black, 1)
        e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        e.Graphics.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
        e.Graphics.PixelOffsetMode = System.Drawing.Drawing2D.PixelOffsetMode.HighQuality
        e.Graphics.CompositingQuality = System.Drawing.Drawing2D.CompositingQuality.GammaCorrected
        e.Graphics.CompositingMode = System.Drawing.Drawing2D.CompositingMode.SourceOver
        e.Graphics.FillEllipse(Brushes.White, cx - dif / 2, cy - (dif1 - dif / 2), 2 * rad - 10, 2 * rad - 10)
        e.Graphics.DrawArc(blackPen, cx - (2 + dif / 2), cy - (2 + dif1 - dif / 2), 2 * rad - 10, 2 * rad - 10, 0, 360)
        ' The bar's ends mirror each other about the window centre (158, 169), running from lower
        ' left to upper right.
        e.Graphics.DrawLine(blackPen, CSng(Me.Width / 2 - rad * Math.Sin(45) + cx * 0.75), CSng(Me.Height / 2 + rad * Math.Sin(45) - cy * 0.75), CSng(Me.Width / 2 + rad * Math.Sin(45) - cx * 0.75), CSng(Me.Height / 2 - rad * Math.Sin(45) + cy * 0.75))
        blackPen.Dispose()
        blackPen1.Dispose()
    End Sub

    Private Sub ProhibitionSignForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Back Transparency
        Me.BackColor = Color.Black
        ' Pixels painted black vanish too, so anything drawn must avoid pure black to stay
        ' visible.
        Me.TransparencyKey = Color.Black
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
    End Sub
End Class
