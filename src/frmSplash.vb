''' <summary>
''' Runs a window that fades in and links to web pages. Each Timer1 tick adds 0.05 to Opacity and
''' disables the timer once it reaches 1, so a fade that starts at 0 takes twenty ticks. Three
''' picture boxes open their pages in the default browser through Process.Start. The second and
''' third boxes reuse the first box's hover and leave handlers, which switch the whole form's cursor
''' between hand and arrow. On load, RGB(190, 27, 42) yields an OLE colour that
''' ColorTranslator.FromOle turns back into red 190, green 27, blue 42 for lblDesc2.
''' </summary>
Public Class frmSplash
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        Me.Opacity += 0.05

        If Me.Opacity >= 1 Then
            Timer1.Enabled = False


        End If

    End Sub

    Private Sub pctURL_Click(sender As Object, e As EventArgs) Handles pctURL.Click
        Process.Start("http://www.vendor.example/w/index.php")
    End Sub

    Private Sub pctURL_MouseHover(sender As Object, e As EventArgs) Handles pctURL.MouseHover
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub pctURL_MouseLeave(sender As Object, e As EventArgs) Handles pctURL.MouseLeave
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub pctTwitter_Click(sender As Object, e As EventArgs) Handles pctTwitter.Click
        Process.Start("https://twitter.com/examplevendor")
    End Sub

    Private Sub pctTwitter_MouseHover(sender As Object, e As EventArgs) Handles pctTwitter.MouseHover
        pctURL_MouseHover(sender, e)
    End Sub

    Private Sub pctTwitter_MouseLeave(sender As Object, e As EventArgs) Handles pctTwitter.MouseLeave
        pctURL_MouseLeave(sender, e)
    End Sub

    Private Sub pctFB_Click(sender As Object, e As EventArgs) Handles pctFB.Click
        Process.Start("https://www.facebook.com/examplevendor")
    End Sub

    Private Sub pctFB_MouseHover(sender As Object, e As EventArgs) Handles pctFB.MouseHover
        pctURL_MouseHover(sender, e)
    End Sub

    Private Sub pctFB_MouseLeave(sender As Object, e As EventArgs) Handles pctFB.MouseLeave
        pctURL_MouseLeave(sender, e)
    End Sub


    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmSplash_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblDesc2.ForeColor = ColorTranslator.FromOle(RGB(190, 27, 42))
    End Sub
End Class
