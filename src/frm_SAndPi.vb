Public Class frm_SAndPi

    Private Sub frm_SAndPi_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' Tag must not be Nothing before the first Notify_Start reads it.
        myNotify.NotifyIconBar.Tag = ""

        ' Under Mono only the thread that shows the tray icon may hide it: with an icon set,
        ' Notify_Start shows it on this thread, and the timer ticks here too.
        myNotify.NotifyIconBar.Icon = My.Resources.normal

        myNotify.myTimer.SynchronizingObject = Me

        cmbColor.Text = myNotify.IconColor

        txtTitle.Text = myNotify.Title

        txtText.Text = myNotify.TextB

        cmbSymbol.Text = myNotify.IconShow

        txtSeconds.Text = myNotify.TimeSec

    End Sub

    Private Sub btnShow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnShow.Click

        myNotify.TimeSec = txtSeconds.Text

        myNotify.Notify_Start(cmbColor.Text, txtTitle.Text, txtText.Text, cmbSymbol.Text, False)

    End Sub

    Private Sub btnStop_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnStop.Click

        myNotify.Notify_Stop()

    End Sub

    ' The icon leaves the tray with the window.
    Private Sub frm_SAndPi_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed

        myNotify.Notify_Stop()

    End Sub

End Class
