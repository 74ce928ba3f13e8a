''' <summary>
''' Each test starts the application through an AppDriver in a Using block, so it is disposed even
''' when an assertion fails, and checks the start-up log, the button's tracking of the device
''' folder, or a clean form close.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartStampsTempLogAndShowsTheDeviceConnected()
        Using app As New AppDriver()
            Assert.StartsWith("'", app.LogLines().Last())
            Assert.Equal("ALTIMETER M USB CONNECTED", app.Form.Button_ALTIMETER_M.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ButtonFollowsTheDeviceFolder()
        Using app As New AppDriver()
            Directory.Delete(app.DeviceFolder, True)
            ' Deleting the folder should turn the button brown; WaitFor gives the form time to
            ' notice the change.
            app.WaitFor(Function() app.Form.Button_ALTIMETER_M.BackColor = Color.Brown)
            Assert.Equal("ALTIMETER M USB NOT CONNECTED", app.Form.Button_ALTIMETER_M.Text)
            Directory.CreateDirectory(app.DeviceFolder)
            app.WaitFor(Function() app.Form.Button_ALTIMETER_M.BackColor = Color.Green)
        End Using
    End Sub

    <Fact>
    Public Sub CloseDisconnectsFromTheDriver()
        Using app As New AppDriver()
            Dim errors As New List(Of Exception)
            Dim handler As Threading.ThreadExceptionEventHandler = Sub(sender, e) errors.Add(e.Exception)
            AddHandler Application.ThreadException, handler
            app.Form.Close()
            ' DoEvents runs pending messages so any exception from closing reaches the handler
            ' before it is removed.
            Application.DoEvents()
            RemoveHandler Application.ThreadException, handler

            Assert.Empty(errors)
            Assert.True(app.Form.IsDisposed)
        End Using
    End Sub

End Class
