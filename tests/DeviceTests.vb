Public Class DeviceTests

    Private Shared Function LogBox(ByVal app As AppDriver) As String()
        ' Replies come in 65-byte reports that are zero-filled after the text, so trailing NUL
        ' characters are trimmed and empty lines dropped before comparing.
        Return app.Form.TextBox_INPUT.Lines.Select(Function(l) l.TrimEnd(ChrW(0))).Where(Function(l) l <> "").ToArray()
    End Function

    <Fact>
    Public Sub RealTimeShowsEachRoundUntilStopped()
        ' The first line is the reference Pb, given back for command 133. Rounds then read
        ' 101.300, 101.250 and 101.280, and the stub would repeat the last one if asked for more.
        Using app As New AppDriver(pressure:="101.325" & vbLf & "101.300" & vbLf & "101.250" & vbLf & "101.280")
            app.Form.CheckBox_PRE_LIVE.Checked = True
            app.Form.CheckBox_ALT_LIVE.Checked = True
            app.Form.TextBox_LIVE_INTERVAL.Text = "0.05"
            app.Form.RadioButton_REAL_TIME.Checked = True
            ' Once the altitude chart holds three points, a second click on RUN stops the live
            ' run. This step is queued first because the first click does not return until the run
            ' ends.
            app.AfterThat(Function() app.Form.Chart_ALT.Series("ALT").Points.Count = 3, Sub() app.Form.Button_RUN.PerformClick())
            app.Form.Button_RUN.PerformClick()

            Assert.Equal("RUN", app.Form.Button_RUN.Text)
            Assert.Equal("ALTITUDE (m) Pb=101.325", app.Form.CheckBox_ALT_LIVE.Text)
            Assert.Equal("101.280", app.Form.TextBox_LIVE_PRE.Text.TrimEnd(ChrW(0)))
            ' From the stub's formula: 44330 × (1 − (101.280 / 101.325)^(1/5.255)) ≈ 3.747, shown
            ' as 3.75.
            Assert.Equal("3.75", app.Form.TextBox_LIVE_ALT.Text.TrimEnd(ChrW(0)))
            Assert.Equal(3, app.Form.Chart_PRE.Series("PRE").Points.Count)
            ' Readings fall, then rise: Min and Max keep the extremes, Cur the last.
            Assert.Equal({"Min=101.250", "Cur=101.280", "Max=101.300"},
                         {app.Form.Label_PRE_MIN.Text, app.Form.Label_PRE_CUR.Text, app.Form.Label_PRE_MAX.Text}.Select(Function(t) t.TrimEnd(ChrW(0))))
            ' The same formula gives 2.08 m for 101.300 and 6.25 m for 101.250, so the altitude
            ' extremes mirror the pressure ones.
            Assert.Equal({"Min=2.08", "Cur=3.75", "Max=6.25"},
                         {app.Form.Label_ALT_MIN.Text, app.Form.Label_ALT_CUR.Text, app.Form.Label_ALT_MAX.Text}.Select(Function(t) t.TrimEnd(ChrW(0))))
        End Using
    End Sub

    <Fact>
    Public Sub DownloadLogsEveryRecordAndStopsAt255()
        Dim records As String() = {"1;0.000;0.00;101.325;", "2;0.025;1.00;101.313;", "3;0.050;2.00;101.301;"}
        Using app As New AppDriver(memory:=String.Join(vbLf, records))
            app.Answer("OK")
            app.Form.RadioButton_DOWNLOAD_MEMORY.Checked = True

            ' Command 17 rewinds the stub's record pointer and is echoed as "17". Each 18 then
            ' returns "D;" plus the next record, and the 18 after the last record gets "255".
            Dim expected As New List(Of String) From {"'S: 17", "'R: 17"}
            For Each record As String In records
                expected.AddRange({"'S: 18", "'R: D;" & record})
            Next
            expected.AddRange({"'S: 18", "'R: 255"})
            Assert.Equal(expected, LogBox(app))
            ' The log file holds the same exchange after its first line.
            Assert.Equal(expected, app.LogLines().Skip(1).Select(Function(l) l.TrimEnd(ChrW(0))))
        End Using
    End Sub

    <Fact>
    Public Sub UnpluggingEndsADownloadThatWaitsForAReply()
        ' With 300 records the download is still under way when the folder is moved after 20 log
        ' lines.
        Using app As New AppDriver(memory:=String.Join(vbLf, Enumerable.Range(1, 300).Select(Function(n) n & ";0.000;0.00;101.325;")))
            Dim unplugged As String = Path.Combine(app.Root, "unplugged")
            Dim unpluggedAt As Date = Date.MaxValue
            app.Answer("OK")
            ' Moving the folder makes the stub's IsPlugged false. Its 500 ms timer reports that as
            ' an unplug, and later writes fail.
            app.AfterThat(Function() app.Form.TextBox_INPUT.Lines.Length > 20, Sub()
                                                                                  Directory.Move(app.DeviceFolder, unplugged)
                                                                                  unpluggedAt = Now
                                                                              End Sub)
            ' A download still waiting 5 s later gets the device back and a reply, so that it ends.
            app.AfterThat(Function() Now > unpluggedAt.AddSeconds(5), Sub()
                                                                          Directory.Move(unplugged, app.DeviceFolder)
                                                                          app.Form.OnRead(1)
                                                                      End Sub)
            app.Form.RadioButton_DOWNLOAD_MEMORY.Checked = True

            ' The download ends on a command whose reply was never logged, and the form is back on
            ' RadioButton1.
            Assert.Equal("'S: 18", LogBox(app).Last())
            Assert.True(app.Form.RadioButton1.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub FormatErasesTheMemoryAndTellsSo()
        Using app As New AppDriver(memory:="1;0.000;0.00;101.325;")
            app.Answer("OK")
            app.Answer("OK")
            app.Form.RadioButton_FORMAT_MEMORY.Checked = True

            ' Command 16 makes the stub truncate memory.txt and echo "16".
            Assert.Equal("", File.ReadAllText(Path.Combine(app.DeviceFolder, "memory.txt")))
            Assert.Equal({"'S: 16", "'R: 16"}, LogBox(app))
            ' The two queued OK answers covered every dialog, so no Form_MSG is left on screen.
            Assert.False(Application.OpenForms.Cast(Of Form).Any(Function(f) TypeOf f Is Form_MSG AndAlso f.Visible))
        End Using
    End Sub

    <Fact>
    Public Sub WithoutTheDeviceEveryCommandSaysUsbNotConnected()
        ' No device folder is created, so hidGetHandle gives 0 and the stub never reports a plug.
        Using app As New AppDriver(plugged:=False)
            app.Answer("OK")
            app.Answer("OK")
            app.Answer("OK")
            app.Form.RadioButton_REAL_TIME.Checked = True
            app.Form.Button_RUN.PerformClick()
            app.Form.RadioButton_DOWNLOAD_MEMORY.Checked = True
            app.Form.RadioButton_FORMAT_MEMORY.Checked = True

            ' Real-time RUN, download and format each stop at the same message box and send
            ' nothing.
            Assert.Equal({"USB NOT CONNECTED", "USB NOT CONNECTED", "USB NOT CONNECTED"}, app.Messages)
            Assert.Empty(LogBox(app))
        End Using
    End Sub

End Class
