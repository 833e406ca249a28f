''' <summary>
''' Shows a tray icon with a balloon tip, then hides it after a delay, using only shared state.
''' Notify_Start stores the colour, title, text and icon kind, and ViewNotify runs a
''' BackgroundWorker that applies them to the NotifyIcon and shows the balloon. The icon's Tag links
''' the threads: it holds the colour while a notice is pending and "off" once the balloon is shown.
''' Only an "off" Tag lets a timer tick hide the icon.
''' </summary>
Public Class myNotify

    Public Shared NotifyIconBar As New NotifyIcon
    Public Shared myTimer As New Timers.Timer

    ''' <summary>
    ''' Seconds kept as text. DoWork converts it with CInt for both the timer period and the balloon
    ''' timeout, so "25" gives 25000 ms for each. A non-numeric value makes CInt throw, and the
    ''' catch ends DoWork before anything is shown.
    ''' </summary>
    Public Shared TimeSec As String = "25"

    Public Shared MainTitle As String = "ETP"

    Public Shared IconColor As String = "normal"

    Public Shared Title As String = "SAndPi"

    Public Shared TextB As String = "SAndPi"

    Public Shared IconShow As String = "info"

    Public Shared GetP As Boolean = True

    Public Shared Sub myTimerTick(ByVal sender As Object, ByVal e As EventArgs)

        Try

            ' A colour Tag leaves the timer running and the icon visible.
            If NotifyIconBar.Tag.ToString = "off" Then

                myTimer.Enabled = False

                NotifyIconBar.Visible = False

            End If

        Catch ex As Exception

        End Try

    End Sub

    Public Shared Sub Notify_Start(ByVal myIconColor As String, ByVal myTitle As String, ByVal myTextB As String, ByVal myIconShow As String, ByVal SaveToLog As Boolean, Optional ByVal myDebug As Byte = 0)


        Try

            NotifyIconBar.Visible = True

            ' The Elapsed handler is attached only while Tag is unset or empty, so later calls that
            ' find a colour or "off" do not attach it again.
            If NotifyIconBar.Tag Is Nothing OrElse NotifyIconBar.Tag.ToString = "" Then

                AddHandler myTimer.Elapsed, AddressOf myTimerTick

            End If

            ' Storing the colour means a tick that arrives before DoWork finishes does not hide
            ' the new notice.
            NotifyIconBar.Tag = myIconColor

            IconColor = myIconColor

            Title = myTitle

            TextB = myTextB

            IconShow = myIconShow

            ViewNotify()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Only hides the icon; the timer and Tag keep their current values.
    ''' </summary>
    Public Shared Sub Notify_Stop()


        Try

                NotifyIconBar.Visible = False

        Catch ex As Exception

        End Try

    End Sub

    Public Shared Sub ViewNotify()

        Try

            ' The timer runs on its previous Interval until DoWork sets the new one.
            myTimer.Enabled = True

            System.Threading.Thread.Sleep(1)

            Dim backgroundWorker As New System.ComponentModel.BackgroundWorker()

            backgroundWorker.WorkerReportsProgress = False

            backgroundWorker.WorkerSupportsCancellation = False

            AddHandler backgroundWorker.DoWork, AddressOf backgroundWorker_DoWork

            AddHandler backgroundWorker.RunWorkerCompleted, AddressOf backgroundWorker_RunWorkerCompleted

            backgroundWorker.RunWorkerAsync()


        Catch ex As Exception

        End Try

    End Sub


    Public Shared Sub backgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

        Try

            myTimer.Interval = CInt(TimeSec) * 1000

            ' Unknown colours fall back to the normal icon, and unknown kinds below fall back to
            ' Info.
            Select Case IconColor

                Case "normal"
                    NotifyIconBar.Icon = My.Resources.normal
                Case "red"
                    NotifyIconBar.Icon = My.Resources.red

                Case "green"
                    NotifyIconBar.Icon = My.Resources.green

                Case "blue"
                    NotifyIconBar.Icon = My.Resources.blue

                Case Else
                    NotifyIconBar.Icon = My.Resources.normal

            End Select

            Select Case IconShow

                Case "info"
                    NotifyIconBar.BalloonTipIcon = ToolTipIcon.Info

                Case "none"
                    NotifyIconBar.BalloonTipIcon = ToolTipIcon.None

                Case "warn"
                    NotifyIconBar.BalloonTipIcon = ToolTipIcon.Warning

                Case "error"
                    NotifyIconBar.BalloonTipIcon = ToolTipIcon.Error

                Case Else
                    NotifyIconBar.BalloonTipIcon = ToolTipIcon.Info

            End Select

            NotifyIconBar.BalloonTipText = TextB

            NotifyIconBar.BalloonTipTitle = Title

            NotifyIconBar.Text = MainTitle

            NotifyIconBar.Visible = True

            NotifyIconBar.ShowBalloonTip(CInt(TimeSec) * 1000)
            ' Marks the notice as shown, so the next timer tick hides the icon.
            NotifyIconBar.Tag = "off"


        Catch ex As Exception

        End Try

    End Sub

    Public Shared Sub backgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)

        Try

            ' If a tick has already stopped the timer after Tag became "off", this restarts it.
            ' The next tick then hides the icon and disables the timer again.
            myTimer.Enabled = True

        Catch ex As Exception

        End Try

    End Sub

End Class
