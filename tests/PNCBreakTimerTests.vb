Imports PNCBreakTimer

Public Class PNCBreakTimerTests
    <Fact>
    Public Sub CountdownRaisesTheAlarmThenTheBreakThenStartsAgain()
        Using f As New frmTimesUp
            f.Show()
            KV_UseTimer = 2 : KV_UseTimerReset = 1 : UseTimer = -1 : SoundOn = 0 : Kill_Flag = False
            ' Fire runs the timer's tick handler at once, so each call below is one step of the
            ' countdown. The first step loads the setting less one (2 becomes 1), and the interval
            ' becomes a minute.
            Fire(f, "tmrUseTimer_Tick")
            Assert.Equal(1S, UseTimer)
            Assert.Equal(frmTimesUp.MinuteLength, f.tmrUseTimer.Interval)
            Fire(f, "tmrUseTimer_Tick")
            ' The tray text shows the remaining count as h:mm. After the second step it reads
            ' 0:00.
            Assert.Equal("0:00", f.TrayIcon.Text)
            Fire(f, "tmrUseTimer_Tick")
            ' At the third step the alarm comes up: the form shows and SoundOn is 1.
            Assert.True(f.Visible)
            Assert.Equal(1S, SoundOn)
            Fire(f, "tmrUseTimer_Tick")
            Assert.False(f.Visible)
            Assert.Equal(0S, SoundOn)
            ' At the fourth step the break ends and the countdown restarts from the setting less
            ' one, so 2 gives 0:01, with the timer left running.
            Assert.Equal("0:01", f.TrayIcon.Text)
            Assert.True(f.tmrUseTimer.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ResetRestartsTheFullCountdownFromTheBreak()
        Using f As New frmTimesUp
            KV_UseTimer = 90 : SoundOn = 1 : UseTimerReset = 3
            Fire(f, "ResetUseTimer_Click")
            Assert.Equal(0S, SoundOn)
            ' The reset restarts from the full setting less one: 90 shows as 1:29.
            Assert.Equal("1:29", f.TrayIcon.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ReloadAppliesTheChangedIntervalToTheRunningCountdownAndShutdownStopsIt()
        Using f As New frmTimesUp
            UWM_PNC = &HC123 : SoundOn = 0 : UseTimer = 20 : Kill_Flag = False
            SetValue("Settings", "UseTimer", 30)
            ' RegistryGet records 30 as the current setting, so the reload that follows can
            ' measure the change against it.
            RegistryGet()
            SetValue("Settings", "UseTimer", 45)
            SendCopyData(f, UWM_PNC, 0)
            ' The remaining count shifts by the change in the setting: 20 + (45 − 30) = 35.
            Assert.Equal(35S, UseTimer)
            Assert.Equal("0:35", f.TrayIcon.Text)
            SetValue("Settings", "UseTimer", 10)
            SendCopyData(f, UWM_PNC, 0)
            ' Here 35 + (10 − 45) = 0.
            Assert.Equal(0S, UseTimer)
            ' Command 2 sets Kill_Flag and drops the interval to 250 ms.
            SendCopyData(f, UWM_PNC, 2)
            Assert.True(Kill_Flag)
            Assert.Equal(250, f.tmrUseTimer.Interval)
            ' These values are shared module state, so they are put back for the tests that
            ' follow.
            Kill_Flag = False
        End Using
    End Sub
End Class
