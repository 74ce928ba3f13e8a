Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program as a user does: the main window with a device folder and a working folder of
''' the test's own, dialogs answered as they open, and waits that pump the window's messages.
''' </summary>
Friend Class AppDriver
    Implements IDisposable

    Public ReadOnly Form As GARVEVEL_APP
    Public ReadOnly Root As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Public ReadOnly WorkFolder As String = Path.Combine(Root, "work")
    Public ReadOnly DeviceFolder As String = Path.Combine(Root, "device")
    ''' <summary>The text of each message box, in the order they were answered.</summary>
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly Steps As New Queue(Of Func(Of Boolean))
    Private WithEvents StepTimer As New Timer With {.Interval = 20}

    Sub New(Optional ByVal pressure As String = "101.325", Optional ByVal memory As String = "", Optional ByVal plugged As Boolean = True,
            Optional ByVal beforeStart As Action(Of AppDriver) = Nothing)
        Directory.CreateDirectory(WorkFolder)
        Directory.SetCurrentDirectory(WorkFolder)
        If plugged Then
            Directory.CreateDirectory(DeviceFolder)
            File.WriteAllText(Path.Combine(DeviceFolder, "pressure.txt"), pressure)
            File.WriteAllText(Path.Combine(DeviceFolder, "memory.txt"), memory)
        End If
        Environment.SetEnvironmentVariable("ALTIMETER_M", DeviceFolder)
        StepTimer.Start()
        If beforeStart IsNot Nothing Then beforeStart(Me)
        Form = New GARVEVEL_APP
        Form.Show()
        WaitFor(Function() Form.Button_ALTIMETER_M.BackColor = If(plugged, Color.Green, Color.Brown))
    End Sub

    ''' <summary>
    ''' Presses the button of the next dialog that opens, after typing fileName into a file dialog.
    ''' </summary>
    Sub Answer(ByVal button As String, Optional ByVal fileName As String = Nothing)
        Steps.Enqueue(Function()
                          Dim dialog As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal AndAlso f.Visible)
                          If dialog Is Nothing Then Return False
                          Dim text As FieldInfo = dialog.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                          If text IsNot Nothing Then Messages.Add(CStr(text.GetValue(dialog)))
                          If fileName IsNot Nothing Then
                              Controls(dialog).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                          End If
                          Controls(dialog).OfType(Of Button).First(Function(b) b.Text = button).PerformClick()
                          Return True
                      End Function)
    End Sub

    ''' <summary>Runs action, while the program is busy, once condition holds.</summary>
    Sub AfterThat(ByVal condition As Func(Of Boolean), ByVal action As Action)
        Steps.Enqueue(Function()
                          If Not condition() Then Return False
                          action()
                          Return True
                      End Function)
    End Sub

    Private Shared Function Controls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(Controls(c)))
    End Function

    Private Sub StepTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles StepTimer.Tick
        If Steps.Count > 0 AndAlso Steps.Peek()() Then Steps.Dequeue()
    End Sub

    Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Double = 10)
        Dim deadline As Date = Now.AddSeconds(seconds)
        Do Until condition() OrElse Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
        Assert.True(condition(), "waited " & seconds & " s in vain")
    End Sub

    ''' <summary>Opens a flight file through OPEN FILE, as a user does, then answers the dialogs that follow.</summary>
    Sub OpenFile(ByVal lines As IEnumerable(Of String), ByVal ParamArray thenAnswers As String())
        Dim fileName As String = Path.Combine(WorkFolder, "flight.txt")
        File.WriteAllLines(fileName, lines)
        Answer("OK")
        Answer("Open", fileName)
        For Each button As String In thenAnswers
            Answer(button)
        Next
        Form.RadioButton_OPEN.Checked = True
    End Sub

    Function LogLines() As String()
        Return File.ReadAllLines(Path.Combine(WorkFolder, "temp.log"))
    End Function

    Sub Dispose() Implements IDisposable.Dispose
        StepTimer.Stop()
        Form.Close()
        Application.DoEvents()
        Directory.SetCurrentDirectory(Path.GetTempPath())
        Directory.Delete(Root, True)
    End Sub

End Class
