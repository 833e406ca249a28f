Public Class frm_SAndPi

    Private Sub frm_SAndPi_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' Under Mono the tray icon is hidden only from the thread that first showed it: show it
        ' here once, with its text, and let the timer tick here.
        myNotify.NotifyIconBar.Icon = My.Resources.normal

        myNotify.NotifyIconBar.Text = myNotify.MainTitle

        myNotify.NotifyIconBar.Visible = True

        myNotify.NotifyIconBar.Visible = False

        myNotify.myTimer.SynchronizingObject = Me

        cmbColor.Text = myNotify.IconColor

        txtTitle.Text = myNotify.Title

        txtText.Text = myNotify.TextB

        cmbSymbol.Text = myNotify.IconShow

        txtSeconds.Text = myNotify.TimeSec

    End Sub

    Private Sub btnShow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnShow.Click

        myNotify.TimeSec = txtSeconds.Text

        ' Without an icon, Mono shows it from the worker once the colour is set.
        If Not myNotify.NotifyIconBar.Visible Then myNotify.NotifyIconBar.Icon = Nothing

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
