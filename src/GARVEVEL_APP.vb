' Runs a USB HID altimeter from a single-instance form. Each command goes out as a one-byte
' report, and its reply is decoded to text in the shared field line and echoed to the log box,
' whose TextChanged handler appends it to temp.log. Button_RUN polls live pressure and altitude
' into dt_pre, dt_alt and their charts. The radio buttons format or download device memory, save
' the log's D lines to a file, or load such a file back. Button_PLOT finds take-off and landing in
' dt_alt, derives dt_vel and plots all three charts, and every wait pumps messages with
' Application.DoEvents, so handlers can re-enter.
Imports System.IO

Public Class GARVEVEL_APP


    ''' <summary>
    ''' Both IDs must match in OnPlugged and OnUnplugged before the connection state changes, and
    ''' hidWriteEx and hidGetHandle address the device by this pair.
    ''' </summary>
    Const VendorID As Integer = 6017
    Const ProductID As Integer = 2025
    ''' <summary>
    ''' Set by OnChanged. OnPlugged, OnUnplugged and OnRead take a parameter of the same name, which
    ''' hides this field inside them.
    ''' </summary>
    Dim pHandle As Integer

    ''' <summary>
    ''' Held from Load until FormClosed; a second instance fails the zero-timeout WaitOne in Load
    ''' and ends there.
    ''' </summary>
    Dim objMutex As System.Threading.Mutex

    ''' <summary>
    ''' VB array declarations give the upper bound, so BufferIn, BufferOut and TempBuffer each hold
    ''' 65 bytes, indexes 0 to 64.
    ''' </summary>
    Const BufferInSize As Integer = 64
    Const BufferOutSize As Integer = 64
    ''' <summary>
    ''' hidRead fills this starting at element 0; PassBuffer then copies elements 1 to 64 down by
    ''' one into TempBuffer.
    ''' </summary>
    Dim BufferIn(BufferInSize) As Byte
    ''' <summary>
    ''' Every sender sets byte 0 to 0 and puts the command in byte 1 before handing element 0 to
    ''' hidWriteEx.
    ''' </summary>
    Dim BufferOut(BufferOutSize) As Byte
    ''' <summary>
    ''' Holds the last report without its first byte; PortDataReceived decodes it as ASCII into
    ''' line.
    ''' </summary>
    Dim TempBuffer(BufferInSize) As Byte
    ''' <summary>
    ''' Form-level loop counter shared by PassBuffer, the save loops and Button_PLOT instead of a
    ''' local in each.
    ''' </summary>
    Dim i As Integer
    ''' <summary>
    ''' Counts command-18 requests in the download loop, which stops once it reaches 8190.
    ''' </summary>
    Dim records_requested As Double

    ''' <summary>
    ''' Last reply text from PortDataReceived. Button_RUN and the download parse it right after each
    ''' wait, and RadioButton_OPEN reuses it for the current file line.
    ''' </summary>
    Dim line As String

    ''' <summary>
    ''' While False, replies still reach TempBuffer but are neither shown nor flagged, so each
    ''' command sequence sets it True before its first write.
    ''' </summary>
    Dim read_bt As Boolean

    ''' <summary>
    ''' Handshake flag: a sender clears it, PortDataReceived sets it on the next reply, and the
    ''' sender spins in DoEvents until it is True.
    ''' </summary>
    Dim DataReceived As Boolean


    Dim SaveString As String

    ''' <summary>
    ''' Receives TextBox_INPUT.Lines both in the per-line logger and in the save routine.
    ''' </summary>
    Dim temp_string_array() As String

    Dim saveFileDialog1 As New SaveFileDialog()

    Dim OpenFileDialog1 As New OpenFileDialog()

    Dim sw As System.IO.StreamWriter

    Dim infoReader As FileInfo
    ''' <summary>
    ''' Size of temp.log in MB rounded to two decimals, checked once in Shown.
    ''' </summary>
    Dim megabytes As Double


    Dim StringSeparators As String() = {";"}


    ''' <summary>
    ''' Fields of one file line; Split replaces the array, so the declared size does not limit how
    ''' many fields a line has.
    ''' </summary>
    Dim CH(7) As String

    ''' <summary>
    ''' Chart X value: the row's time column minus the start row index times 0.025, rounded.
    ''' </summary>
    Dim time_stamp As Double

    ''' <summary>
    ''' Row indexes into dt_alt, dt_pre and dt_vel bounding the flight that Button_PLOT plots; the
    ''' pre and vel pairs are copies of the alt pair.
    ''' </summary>
    Dim start_alt As Integer
    Dim end_alt As Integer
    Dim start_pre As Integer
    Dim end_pre As Integer
    Dim start_vel As Integer
    Dim end_vel As Integer

    ''' <summary>
    ''' Apogee value and its offset from start_alt, which is also its point index in each chart
    ''' series.
    ''' </summary>
    Dim max_altitude As Double
    Dim max_altitude_position As Integer

    ''' <summary>
    ''' Set to -100000 before each plot; the ascent and descent maxima are searched only in rows at
    ''' least 20 away from apogee.
    ''' </summary>
    Dim max_velocity_asc As Double
    Dim max_velocity_des As Double
    Dim max_velocity As Double
    Dim max_velocity_altitude As Double
    Dim max_velocity_position As Integer

    ''' <summary>
    ''' Scratch readings for the two moving averages a1 and a2 that fill the speed column of dt_vel.
    ''' </summary>
    Dim x1 As Double
    Dim x2 As Double
    Dim x3 As Double
    Dim x4 As Double
    Dim x5 As Double

    Dim a1 As Double
    Dim a2 As Double


    ''' <summary>
    ''' Columns are added without a type, so DataTable stores every cell as a string and each use
    ''' goes through Double.Parse or implicit conversion.
    ''' </summary>
    Dim dt_alt As New DataTable
    Dim dt_pre As New DataTable
    Dim dt_vel As New DataTable


    ''' <summary>
    ''' Running extremes reset to plus or minus 1000000 so the first value replaces both; the Y
    ''' limit handlers fall back to them when a box is empty.
    ''' </summary>
    Dim pre_min As Double
    Dim pre_max As Double
    Dim alt_min As Double
    Dim alt_max As Double
    Dim vel_min As Double
    Dim vel_max As Double


    Private Sub GARVEVEL_APP_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Application is alowed only once
        objMutex = New Threading.Mutex(False, "MyApplicationName")

        ' WaitOne(0, False) returns at once; False means another process holds the named mutex,
        ' and End stops this one before any form setup.
        If Not objMutex.WaitOne(0, False) Then
            objMutex.Close()
            objMutex = Nothing
            MessageBox.Show("Another instance is already running!")
            End
        End If

        'Set US decimal marks ( . ) 
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")

        'Connection to device
        ConnectToHID(Me)

        ' Replies are ignored until a command sequence turns reading on.
        read_bt = False


        ' True means no command is waiting; Button_RUN stays disabled until REAL TIME is picked.
        DataReceived = True
        Button_RUN.Enabled = False


        ' Rows hold a time in column 0 and a reading in column 1; Button_RUN stores clock text as
        ' the time, RadioButton_OPEN stores a file field.
        dt_pre.Columns.Add("CH0")
        dt_pre.Columns.Add("CH1")

        dt_alt.Columns.Add("CH0")
        dt_alt.Columns.Add("CH1")
        dt_alt.Columns.Add("CH2")
        dt_alt.Columns.Add("CH3")

        ' Columns 0 and 1 hold time and raw speed; columns 2 to 10 hold the weighted line-fit
        ' sums, determinant, intercept, slope and fitted speed that Button_PLOT computes per row.
        dt_vel.Columns.Add("x")
        dt_vel.Columns.Add("y")
        dt_vel.Columns.Add("Sw")
        dt_vel.Columns.Add("Swx")
        dt_vel.Columns.Add("Swx2")
        dt_vel.Columns.Add("Swy")
        dt_vel.Columns.Add("Swxy")
        dt_vel.Columns.Add("D")
        dt_vel.Columns.Add("b")
        dt_vel.Columns.Add("m")
        dt_vel.Columns.Add("y1")
        alt_min = 1000000
        pre_min = 1000000
        vel_min = 1000000
        alt_max = -1000000
        pre_max = -1000000
        vel_max = -1000000

        ' No action is selected at start. Each action handler returns to RadioButton1 when done,
        ' so picking the same action again raises CheckedChanged again.
        RadioButton_REAL_TIME.Checked = False
        RadioButton_OPEN.Checked = False
        RadioButton_DOWNLOAD_MEMORY.Checked = False
        RadioButton_FORMAT_MEMORY.Checked = False
        RadioButton_SAVE.Checked = False
        RadioButton1.Checked = True


        Try
            ' Appending a date line marks each start; a failure here only shows a message, and the
            ' logger in TextBox_INPUT_TextChanged reports its own errors.
            sw = My.Computer.FileSystem.OpenTextFileWriter(Directory.GetCurrentDirectory() & "\temp.log", True)
            sw.WriteLine("'" & Format(Now, "General Date"))
            sw.Close()
        Catch ex As Exception
            MsgBox("THE temp.log FILE CAN NOT BE OPENED." & vbNewLine & ex.Message, , "TEMP.LOG")
        End Try

    End Sub

    ''' <summary>
    ''' Releases the HID link and the mutex taken in Load.
    ''' </summary>
    Private Sub GARVEVEL_APP_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        DisconnectFromHID()
        objMutex.Close()
        objMutex = Nothing
    End Sub


    ' Device Connected
    Sub OnPlugged(ByVal pHandle As Integer)

        BufferIn(0) = 0
        ' The green BackColor set here is the connection flag that every command handler tests
        ' before sending.
        If (hidGetVendorID(pHandle) = VendorID And hidGetProductID(pHandle) = ProductID) Then

            Button_ALTIMETER_M.BackColor = Color.Green
            Button_ALTIMETER_M.Text = "ALTIMETER M USB CONNECTED"
        End If
    End Sub

    ' Device Disconnected
    Sub OnUnplugged(ByVal pHandle As Integer)
        ' Turning read notification off and setting the RUN text ends a running live loop, whose
        ' waits leave once the text is not STOP; the brown color ends the memory waits too.
        If (hidGetVendorID(pHandle) = VendorID And hidGetProductID(pHandle) = ProductID) Then

            hidSetReadNotify(hidGetHandle(VendorID, ProductID), False)

            Button_ALTIMETER_M.BackColor = Color.Brown
            Button_ALTIMETER_M.Text = "ALTIMETER M USB NOT CONNECTED"

            Button_RUN.Text = "RUN"
        End If
    End Sub
    ' Arrival/Removal of device - Another device was connected/disconnected
    Sub OnChanged()
        ' Each arrival or removal refreshes the cached handle for the device with these IDs and
        ' switches read notification on for it; OnUnplugged switches it off.
        pHandle = hidGetHandle(VendorID, ProductID)

        hidSetReadNotify(hidGetHandle(VendorID, ProductID), True)

    End Sub

    Sub OnRead(ByVal pHandle As Integer)
        ' hidRead receives BufferIn(0) by reference and fills the report from there;
        ' PortDataReceived runs after it whether or not it returned True.
        If hidRead(pHandle, BufferIn(0)) Then
            PassBuffer()
        End If
        PortDataReceived()

    End Sub

    ''' <summary>
    ''' Shifts the report left by one, dropping byte 0, so TempBuffer(0 to 63) gets BufferIn(1 to
    ''' 64). ReDim without Preserve zeroes the array first, so TempBuffer(64) is always 0.
    ''' </summary>
    Sub PassBuffer()

        'GET HID OUTPUT
        ReDim TempBuffer(UBound(BufferIn))

        For i = 1 To UBound(BufferIn)
            TempBuffer(i - 1) = BufferIn(i)
        Next

    End Sub

    ' Data received from device
    Sub PortDataReceived()

        ' GetString decodes all 65 bytes of TempBuffer, so line keeps any zero bytes that follow
        ' the reply text.
        If read_bt = True Then
            line = System.Text.ASCIIEncoding.ASCII.GetString(TempBuffer)
            TextBox_INPUT.AppendText("'R: " & line)
            TextBox_INPUT.AppendText(vbNewLine)

            DataReceived = True

        End If

    End Sub

    ''' <summary>
    ''' Runs after Load has already appended to temp.log. Above 2 MB the user may rewrite the file
    ''' with a single date line, and Cancel keeps it as is; for example 3145728 bytes is 3 MB and
    ''' triggers the question.
    ''' </summary>
    Private Sub GARVEVEL_APP_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        infoReader = My.Computer.FileSystem.GetFileInfo(Directory.GetCurrentDirectory() & "\temp.log")
        megabytes = Math.Round((infoReader.Length / 1024.0) / 1024.0, 2)
        If megabytes > 2 Then
            If MsgBox("LOG FILE IS " & megabytes & "MB, CLEAR LOG FILE?", MsgBoxStyle.OkCancel + MsgBoxStyle.Critical + MsgBoxStyle.Question, _
                       "MESSAGE") = MsgBoxResult.Cancel Then

                Exit Sub

            Else
                Try

                    sw = My.Computer.FileSystem.OpenTextFileWriter(Directory.GetCurrentDirectory() & "\temp.log", False)
                    sw.WriteLine("'" & Format(Now, "General Date"))
                    sw.Close()

                Catch ex As Exception

                    MsgBox("THE temp.log FILE CAN NOT BE OPENED." & vbNewLine & ex.Message, , "TEMP.LOG")

                End Try

            End If
        End If

    End Sub

    Private Sub TextBox_INPUT_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_INPUT.TextChanged
        Try
            ' Empty text, as right after Clear, is skipped, since Lines then has no element to
            ' test.
            If TextBox_INPUT.Text <> "" Then
                temp_string_array = TextBox_INPUT.Lines
                ' A line is completed when vbNewLine follows it: the last element of Lines is then
                ' empty and the one before it is that line, which gets appended to temp.log. A
                ' reply is appended before its vbNewLine, so it is logged once, on the second call.
                If temp_string_array(UBound(temp_string_array)) = "" AndAlso temp_string_array(UBound(temp_string_array) - 1) <> "" Then

                    sw = My.Computer.FileSystem.OpenTextFileWriter(Directory.GetCurrentDirectory() & "\temp.log", True)
                    sw.WriteLine(temp_string_array(UBound(temp_string_array) - 1))
                    sw.Close()

                End If

            End If
        Catch ex As Exception

            MsgBox("THE temp.log FILE CAN NOT BE OPENED.", , "TEMP.LOG")

        End Try

    End Sub



    ''' <summary>
    ''' Clearing the log box raises TextChanged with empty text, so nothing is logged. Emptying the
    ''' four limit boxes raises their handlers, which fall back to the stored extremes.
    ''' </summary>
    Private Sub Button_CLEAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_CLEAR.Click

        If MsgBox("CLEAR LOG?", MsgBoxStyle.OkCancel + MsgBoxStyle.Critical + MsgBoxStyle.Question, _
                   "MESSAGE") = MsgBoxResult.Ok Then

            TextBox_INPUT.Clear()
            Chart_PRE.Series("PRE").Points.Clear()
            Chart_ALT.Series("ALT").Points.Clear()
            Label_Xsp.Text = "Xsp="
            Label_Xep.Text = "Xep="
            Label_ALmax.Text = "ALmax="
            Label_ALvma.Text = "ALvma="
            Label_Tasc.Text = "Tasc="
            Label_Tdes.Text = "Tdes="
            Label_Vasc.Text = "Vasc="
            Label_Vmas.Text = "Vmas="
            Label_Vdes.Text = "Vdes="
            Label_Vmde.Text = "Vmde="
            TextBox_Xmin.Text = ""
            TextBox_Xmax.Text = ""
            TextBox_Ymin.Text = ""
            TextBox_Ymax.Text = ""

        Else
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Leaving REAL TIME sets the RUN text, which ends a running live loop at its next wait check.
    ''' </summary>
    Private Sub RadioButton_REAL_TIME_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_REAL_TIME.CheckedChanged

        If RadioButton_REAL_TIME.Checked = True Then

            Button_RUN.Enabled = True

        Else
            Button_RUN.Enabled = False
            TextBox_LIVE_PRE.Text = "000.00"
            TextBox_LIVE_ALT.Text = "000.00"
            CheckBox_ALT_LIVE.Text = "ALTITUDE (m)"

            Button_RUN.Text = "RUN"

        End If

    End Sub


    Private Sub Button_RUN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_RUN.Click

        ' The extremes are reset on every click, including the STOP click, so each run's Max and
        ' Min labels start fresh.
        alt_min = 1000000
        pre_min = 1000000
        alt_max = -1000000
        pre_max = -1000000


        ' The green BackColor set by OnPlugged is the only connection test here.
        If Button_ALTIMETER_M.BackColor = Color.Green Then


            If Button_RUN.Text = "RUN" Then

                Button_RUN.Text = "STOP"

                read_bt = True
                DataReceived = False

                ' Clearing the tables drops the previous run's rows, but the chart series keep
                ' their points, so a new run appends to the existing plot.
                dt_pre.Clear()


                Chart_PRE.ChartAreas("PRE").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
                Chart_PRE.ChartAreas("PRE").AxisX.MajorGrid.Enabled = True

                Chart_PRE.ChartAreas("PRE").AxisY.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
                Chart_PRE.ChartAreas("PRE").AxisY.MajorGrid.Enabled = True
                Chart_PRE.ChartAreas("PRE").AxisY.LabelStyle.Enabled = True

                Chart_PRE.ChartAreas("PRE").CursorX.IsUserEnabled = True
                Chart_PRE.ChartAreas("PRE").CursorX.IsUserSelectionEnabled = True


                Chart_PRE.ChartAreas("PRE").AxisY.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
                Chart_PRE.ChartAreas("PRE").AxisX.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All

                dt_alt.Clear()


                Chart_ALT.ChartAreas("ALT").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
                Chart_ALT.ChartAreas("ALT").AxisX.MajorGrid.Enabled = True

                Chart_ALT.ChartAreas("ALT").AxisY.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
                Chart_ALT.ChartAreas("ALT").AxisY.MajorGrid.Enabled = True
                Chart_ALT.ChartAreas("ALT").AxisY.LabelStyle.Enabled = True

                Chart_ALT.ChartAreas("ALT").CursorX.IsUserEnabled = True
                Chart_ALT.ChartAreas("ALT").CursorX.IsUserSelectionEnabled = True

                Chart_ALT.ChartAreas("ALT").AxisY.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
                Chart_ALT.ChartAreas("ALT").AxisX.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All


                dt_vel.Clear()


                'BAROMETER VALUE
                BufferOut(0) = 0
                BufferOut(1) = 133

                TextBox_INPUT.AppendText("'S: " & BufferOut(1) & vbNewLine)

                hidWriteEx(VendorID, ProductID, BufferOut(0))

                ' Each command gets one reply report. This wait ends when PortDataReceived sees a
                ' report while read_bt is True, so read_bt must be True before the write. STOP,
                ' unplugging or leaving REAL TIME (the text back to "RUN") ends the run instead.
                Do While DataReceived = False
                    If Button_RUN.Text <> "STOP" Then
                        Exit Sub
                    End If
                    Application.DoEvents()
                Loop

                ' The first reply must be a number in en-US form or Double.Parse throws; it only
                ' goes into the altitude checkbox caption, which leaving REAL TIME resets.
                CheckBox_ALT_LIVE.Text = "ALTITUDE (m) Pb=" & Double.Parse(line).ToString

                DataReceived = False

                ' Short pause before polling starts.
                TimerSleep(100)


                ' Each pass sends up to two commands, waiting for each reply in turn, then sleeps
                ' the typed interval; only the STOP text keeps it running.
                Do While Button_RUN.Text = "STOP"

                    ' An unticked box skips its command, so a pass can send nothing and only
                    ' sleep.
                    If CheckBox_PRE_LIVE.Checked = True Then

                        'PRESSURE
                        BufferOut(0) = 0
                        BufferOut(1) = 131

                        TextBox_INPUT.AppendText("'S: " & BufferOut(1) & vbNewLine)

                        hidWriteEx(VendorID, ProductID, BufferOut(0))

                        Do While DataReceived = False
                            If Button_RUN.Text <> "STOP" Then
                                Exit Sub
                            End If
                            Application.DoEvents()
                        Loop

                        TextBox_LIVE_PRE.Text = line
                        DataReceived = False

                        ' Example: with pre_max still at -1000000 and pre_min at 1000000, a reply
                        ' of 101.3 sets both to 101.3 and the Y axis spans 100.3 to 102.3.
                        If Double.Parse(line) >= pre_max Then
                            pre_max = Double.Parse(line)
                            Label_PRE_MAX.Text = "Max=" & line
                        End If

                        If Double.Parse(line) <= pre_min Then
                            pre_min = Double.Parse(line)
                            Label_PRE_MIN.Text = "Min=" & line
                        End If


                        Label_PRE_CUR.Text = "Cur=" & line

                        Chart_PRE.ChartAreas("PRE").AxisY.Minimum = pre_min - 1
                        Chart_PRE.ChartAreas("PRE").AxisY.Maximum = pre_max + 1



                        ' Column 0 is clock text to the second, so two readings in the same second
                        ' share an X label; the chart point is taken from the row just added.
                        dt_pre.Rows.Add(New Object() {DateTime.Now.ToString("HH:mm:ss"), line})

                        Chart_PRE.Series("PRE").Points.AddXY(dt_pre.Rows(dt_pre.Rows.Count - 1)(0), New Object() {dt_pre.Rows(dt_pre.Rows.Count - 1)(1)})


                        Chart_PRE.Series("PRE").ToolTip = "#AXISLABEL : #VALY"

                    End If

                    ' Short gap between the pressure and altitude commands.
                    TimerSleep(50)


                    If CheckBox_ALT_LIVE.Checked = True Then

                        'ALTITUDE
                        BufferOut(0) = 0
                        BufferOut(1) = 132

                        TextBox_INPUT.AppendText("'S: " & BufferOut(1) & vbNewLine)


                        hidWriteEx(VendorID, ProductID, BufferOut(0))

                        Do While DataReceived = False
                            If Button_RUN.Text <> "STOP" Then
                                Exit Sub
                            End If
                            Application.DoEvents()
                        Loop

                        TextBox_LIVE_ALT.Text = line
                        DataReceived = False

                        ' Same running-extreme rule as for pressure, with a margin of 1 on each
                        ' side of the Y axis.
                        If Double.Parse(line) >= alt_max Then
                            alt_max = Double.Parse(line)
                            Label_ALT_MAX.Text = "Max=" & line
                        End If

                        If Double.Parse(line) <= alt_min Then
                            alt_min = Double.Parse(line)
                            Label_ALT_MIN.Text = "Min=" & line
                        End If

                        Label_ALT_CUR.Text = "Cur=" & line

                        Chart_ALT.ChartAreas("ALT").AxisY.Minimum = alt_min - 1
                        Chart_ALT.ChartAreas("ALT").AxisY.Maximum = alt_max + 1

                        dt_alt.Rows.Add(New Object() {DateTime.Now.ToString("HH:mm:ss"), line})

                        Chart_ALT.Series("ALT").Points.AddXY(dt_alt.Rows(dt_alt.Rows.Count - 1)(0), New Object() {dt_alt.Rows(dt_alt.Rows.Count - 1)(1)})


                        Chart_ALT.Series("ALT").ToolTip = "#AXISLABEL : #VALY"

                    End If


                    ' TextBox_LIVE_INTERVAL holds seconds, so 0.5 becomes 500 ms. Double.Parse
                    ' throws on text it cannot read, and TimerSleep needs a result of at least 1.
                    TimerSleep(CInt(Double.Parse(TextBox_LIVE_INTERVAL.Text) * 1000))


                Loop

                ' Reached only when the loop ends with the text already RUN; reading is then
                ' turned off until the next command sequence.
                DataReceived = False

                read_bt = False


            Else

                ' The running call is still inside a wait or TimerSleep; changing the text is how
                ' this click stops it.
                Button_RUN.Text = "RUN"


            End If

        Else

            If MsgBox("USB NOT CONNECTED", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MESSAGE") = MsgBoxResult.Ok Then

                Exit Sub

            End If

        End If

    End Sub


    ''' <summary>
    ''' Ymin and Ymax drive all three charts together. A typed minimum is applied only when it is
    ''' below the maximum in effect, whether typed or from the data. With a box empty, the data
    ''' limit with 2 units of margin is used. Text that Double.Parse cannot read yet, such as a
    ''' lone "-" on the way to "-5", leaves the axes as they are.
    ''' </summary>
    Private Sub TextBox_Ymin_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Ymin.TextChanged

        Dim typed As Double
        If (TextBox_Ymin.Text <> "" AndAlso Not Double.TryParse(TextBox_Ymin.Text, typed)) OrElse (TextBox_Ymax.Text <> "" AndAlso Not Double.TryParse(TextBox_Ymax.Text, typed)) Then
            Exit Sub
        End If


        'All ALT
        If (TextBox_Ymax.Text <> "" And TextBox_Ymin.Text <> "") Then
            ' Both boxes typed: the minimum changes only when Ymax is above Ymin, so Ymin 10 with
            ' Ymax 5 leaves the axis as it was.
            If Double.Parse(TextBox_Ymax.Text) > Double.Parse(TextBox_Ymin.Text) Then
                Chart_ALT.ChartAreas("ALT").AxisY.Minimum = Double.Parse(TextBox_Ymin.Text)
            End If
        End If


        If TextBox_Ymax.Text = "" And TextBox_Ymin.Text <> "" Then
            If alt_max > Double.Parse(TextBox_Ymin.Text) Then
                Chart_ALT.ChartAreas("ALT").AxisY.Minimum = Double.Parse(TextBox_Ymin.Text)
            End If
        End If

        ' Only Ymax typed: the data minimum minus 2 applies when Ymax is above it, so alt_min 12
        ' with Ymax 300 gives 10.
        If TextBox_Ymax.Text <> "" And TextBox_Ymin.Text = "" Then
            If Double.Parse(TextBox_Ymax.Text) > alt_min Then
                Chart_ALT.ChartAreas("ALT").AxisY.Minimum = alt_min - 2
            End If
        End If

        ' Both boxes empty: the data minimum minus 2 applies, skipped while no data has yet put
        ' alt_max above alt_min.
        If TextBox_Ymax.Text = "" And TextBox_Ymin.Text = "" Then
            If alt_max > alt_min Then
                Chart_ALT.ChartAreas("ALT").AxisY.Minimum = alt_min - 2
            End If
        End If


        'All PRE
        If (TextBox_Ymax.Text <> "" And TextBox_Ymin.Text <> "") Then
            ' Same four cases as for altitude, tested against pre_min and pre_max.
            If Double.Parse(TextBox_Ymax.Text) > Double.Parse(TextBox_Ymin.Text) Then
                Chart_PRE.ChartAreas("PRE").AxisY.Minimum = Double.Parse(TextBox_Ymin.Text)
            End If
        End If


        If TextBox_Ymax.Text = "" And TextBox_Ymin.Text <> "" Then
            If pre_max > Double.Parse(TextBox_Ymin.Text) Then
                Chart_PRE.ChartAreas("PRE").AxisY.Minimum = Double.Parse(TextBox_Ymin.Text)
            End If
        End If

        If TextBox_Ymax.Text <> "" And TextBox_Ymin.Text = "" Then
            If Double.Parse(TextBox_Ymax.Text) > pre_min Then
                Chart_PRE.ChartAreas("PRE").AxisY.Minimum = pre_min - 2
            End If
        End If

        If TextBox_Ymax.Text = "" And TextBox_Ymin.Text = "" Then
            If pre_max > pre_min Then
                Chart_PRE.ChartAreas("PRE").AxisY.Minimum = pre_min - 2
            End If
        End If


        'All VEL
        If (TextBox_Ymax.Text <> "" And TextBox_Ymin.Text <> "") Then
            ' Same four cases against vel_min and vel_max, which only Button_PLOT sets.
            If Double.Parse(TextBox_Ymax.Text) > Double.Parse(TextBox_Ymin.Text) Then
                Chart_VEL.ChartAreas("VEL").AxisY.Minimum = Double.Parse(TextBox_Ymin.Text)
            End If
        End If


        If TextBox_Ymax.Text = "" And TextBox_Ymin.Text <> "" Then
            If vel_max > Double.Parse(TextBox_Ymin.Text) Then
                Chart_VEL.ChartAreas("VEL").AxisY.Minimum = Double.Parse(TextBox_Ymin.Text)
            End If
        End If

        If TextBox_Ymax.Text <> "" And TextBox_Ymin.Text = "" Then
            If Double.Parse(TextBox_Ymax.Text) > vel_min Then
                Chart_VEL.ChartAreas("VEL").AxisY.Minimum = vel_min - 2
            End If
        End If

        If TextBox_Ymax.Text = "" And TextBox_Ymin.Text = "" Then
            If vel_max > vel_min Then
                Chart_VEL.ChartAreas("VEL").AxisY.Minimum = vel_min - 2
            End If
        End If

    End Sub

    ''' <summary>
    ''' Mirror of the Ymin handler for the upper limit: a typed Ymax applies when above the minimum
    ''' in effect, and an empty Ymax falls back to the data maximum plus 2. Unreadable text, such as
    ''' a lone "-", leaves the axes as they are.
    ''' </summary>
    Private Sub TextBox_Ymax_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Ymax.TextChanged

        Dim typed As Double
        If (TextBox_Ymin.Text <> "" AndAlso Not Double.TryParse(TextBox_Ymin.Text, typed)) OrElse (TextBox_Ymax.Text <> "" AndAlso Not Double.TryParse(TextBox_Ymax.Text, typed)) Then
            Exit Sub
        End If


        'All ALT
        If (TextBox_Ymax.Text <> "" And TextBox_Ymin.Text <> "") Then
            If Double.Parse(TextBox_Ymax.Text) > Double.Parse(TextBox_Ymin.Text) Then
                Chart_ALT.ChartAreas("ALT").AxisY.Maximum = Double.Parse(TextBox_Ymax.Text)
            End If
        End If

        ' Example: Ymax 250 with alt_min 12 sets the maximum to 250, while Ymax 5 leaves it
        ' unchanged.
        If TextBox_Ymax.Text <> "" And TextBox_Ymin.Text = "" Then
            If Double.Parse(TextBox_Ymax.Text) > alt_min Then
                Chart_ALT.ChartAreas("ALT").AxisY.Maximum = Double.Parse(TextBox_Ymax.Text)
            End If
        End If


        ' Example: Ymin 0 with alt_max 300 gives a maximum of 302.
        If TextBox_Ymax.Text = "" And TextBox_Ymin.Text <> "" Then
            If alt_max > Double.Parse(TextBox_Ymin.Text) Then
                Chart_ALT.ChartAreas("ALT").AxisY.Maximum = alt_max + 2
            End If
        End If


        If TextBox_Ymax.Text = "" And TextBox_Ymin.Text = "" Then
            If alt_max > alt_min Then
                Chart_ALT.ChartAreas("ALT").AxisY.Maximum = alt_max + 2
            End If
        End If


        'All PRE
        If (TextBox_Ymax.Text <> "" And TextBox_Ymin.Text <> "") Then
            If Double.Parse(TextBox_Ymax.Text) > Double.Parse(TextBox_Ymin.Text) Then
                Chart_PRE.ChartAreas("PRE").AxisY.Maximum = Double.Parse(TextBox_Ymax.Text)
            End If
        End If

        If TextBox_Ymax.Text <> "" And TextBox_Ymin.Text = "" Then
            If Double.Parse(TextBox_Ymax.Text) > pre_min Then
                Chart_PRE.ChartAreas("PRE").AxisY.Maximum = Double.Parse(TextBox_Ymax.Text)
            End If
        End If


        If TextBox_Ymax.Text = "" And TextBox_Ymin.Text <> "" Then
            If pre_max > Double.Parse(TextBox_Ymin.Text) Then
                Chart_PRE.ChartAreas("PRE").AxisY.Maximum = pre_max + 2
            End If
        End If


        If TextBox_Ymax.Text = "" And TextBox_Ymin.Text = "" Then
            If pre_max > pre_min Then
                Chart_PRE.ChartAreas("PRE").AxisY.Maximum = pre_max + 2
            End If
        End If


        'All VEL
        If (TextBox_Ymax.Text <> "" And TextBox_Ymin.Text <> "") Then
            If Double.Parse(TextBox_Ymax.Text) > Double.Parse(TextBox_Ymin.Text) Then
                Chart_VEL.ChartAreas("VEL").AxisY.Maximum = Double.Parse(TextBox_Ymax.Text)
            End If
        End If

        If TextBox_Ymax.Text <> "" And TextBox_Ymin.Text = "" Then
            If Double.Parse(TextBox_Ymax.Text) > vel_min Then
                Chart_VEL.ChartAreas("VEL").AxisY.Maximum = Double.Parse(TextBox_Ymax.Text)
            End If
        End If


        If TextBox_Ymax.Text = "" And TextBox_Ymin.Text <> "" Then
            If vel_max > Double.Parse(TextBox_Ymin.Text) Then
                Chart_VEL.ChartAreas("VEL").AxisY.Maximum = vel_max + 2
            End If
        End If


        If TextBox_Ymax.Text = "" And TextBox_Ymin.Text = "" Then
            If vel_max > vel_min Then
                Chart_VEL.ChartAreas("VEL").AxisY.Maximum = vel_max + 2
            End If
        End If

    End Sub


    ''' <summary>
    ''' Returning to RadioButton1 unchecks this button and re-enters this handler with Checked
    ''' False, which matches neither branch and does nothing.
    ''' </summary>
    Private Sub RadioButton_FORMAT_MEMORY_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_FORMAT_MEMORY.CheckedChanged

        If Button_ALTIMETER_M.BackColor = Color.Green Then
            If RadioButton_FORMAT_MEMORY.Checked = True Then

                If MsgBox("FORMAT MEMORY - ARE YOU SURE", MsgBoxStyle.OkCancel + MsgBoxStyle.Critical + MsgBoxStyle.Question, "ATTENTION") = MsgBoxResult.Cancel Then
                    RadioButton1.Checked = True

                    Exit Sub
                Else

                    ' Reading is on for this single command only; Form_MSG is shown once its reply
                    ' has arrived.
                    read_bt = True
                    DataReceived = False

                    'FORMAT MEMORY
                    BufferOut(0) = 0
                    BufferOut(1) = 16

                    TextBox_INPUT.AppendText("'S: " & BufferOut(1) & vbNewLine)

                    hidWriteEx(VendorID, ProductID, BufferOut(0))

                    Do While DataReceived = False
                        ' An unplugged device sends no reply, so the command ends there.
                        If Button_ALTIMETER_M.BackColor <> Color.Green Then
                            RadioButton1.Checked = True
                            Exit Sub
                        End If
                        Application.DoEvents()
                    Loop

                    DataReceived = False

                    read_bt = False

                    ' The wait cursor is set before the modal message and restored when ShowDialog
                    ' returns.
                    Cursor.Current = Cursors.WaitCursor


                    Form_MSG.StartPosition = FormStartPosition.CenterParent
                    Form_MSG.ShowDialog()
                    Form_MSG.BringToFront()

                    Cursor.Current = Cursors.Default

                    RadioButton1.Checked = True

                End If


            End If
        ElseIf RadioButton_FORMAT_MEMORY.Checked = True Then
            If MsgBox("USB NOT CONNECTED", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MESSAGE") = MsgBoxResult.Ok Then
                RadioButton1.Checked = True

                Exit Sub

            Else


                Exit Sub
            End If
        End If

    End Sub


    ''' <summary>
    ''' Copies the screen area under the form rather than rendering its controls, so any window
    ''' overlapping the form appears in the image.
    ''' </summary>
    Private Sub Button_Image_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Image.Click


        Dim bm As New Bitmap(Me.Width, Me.Height, Imaging.PixelFormat.Format32bppArgb)
        Dim gr As Graphics = Graphics.FromImage(bm)
        gr.CopyFromScreen(Me.Location.X, Me.Location.Y, 0, 0, Me.Size, CopyPixelOperation.SourceCopy)

        ' Date and time parts are not zero-padded, so month 3 gives "_3_" in the name.
        bm.Save(Directory.GetCurrentDirectory() & "\ALTIMETER_M_" & DateAndTime.Now.Year & "_" & DateAndTime.Now.Month & "_" & DateAndTime.Now.Day & "_" & DateAndTime.Now.Hour & "_" & DateAndTime.Now.Minute & "_" & DateAndTime.Now.Second & ".jpg", Imaging.ImageFormat.Jpeg)
        gr.Dispose()
        bm.Dispose()


        ' Explorer opens on the folder where the image was saved.
        Process.Start("explorer.exe", Directory.GetCurrentDirectory())
    End Sub

    ''' <summary>
    ''' Sends command 17 once, then command 18 repeatedly, waiting for each reply. Each reply is
    ''' echoed to the log box as it arrives, and that log text is what RadioButton_SAVE later
    ''' exports.
    ''' </summary>
    Private Sub RadioButton_DOWNLOAD_MEMORY_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_DOWNLOAD_MEMORY.CheckedChanged

        If RadioButton_DOWNLOAD_MEMORY.Checked = True Then

            If Button_ALTIMETER_M.BackColor = Color.Green Then
                If MsgBox("DOWNLOAD MEMORY", MsgBoxStyle.OkCancel + MsgBoxStyle.Critical + MsgBoxStyle.Question, _
                            "MESSAGE") = MsgBoxResult.Cancel Then
                    RadioButton1.Checked = True

                    Exit Sub
                Else

                    read_bt = True
                    DataReceived = False

                    'DOWNLOAD MEMORY
                    BufferOut(0) = 0
                    BufferOut(1) = 17

                    TextBox_INPUT.AppendText("'S: " & BufferOut(1) & vbNewLine)

                    hidWriteEx(VendorID, ProductID, BufferOut(0))

                    Do While DataReceived = False
                        ' An unplugged device sends no reply, so the command ends there.
                        If Button_ALTIMETER_M.BackColor <> Color.Green Then
                            RadioButton1.Checked = True
                            Exit Sub
                        End If
                        Application.DoEvents()
                    Loop
                    DataReceived = False

                    TimerSleep(100)

                    'TX SPECIAL COMMAND 18

                    records_requested = 0
                    ' At most 8190 requests, each waited on before the next; the counter counts
                    ' requests sent, not data lines received.
                    Do While records_requested <> 8190

                        BufferOut(0) = 0
                        BufferOut(1) = 18

                        TextBox_INPUT.AppendText("'S: " & BufferOut(1) & vbNewLine)

                        hidWriteEx(VendorID, ProductID, BufferOut(0))

                        Do While DataReceived = False
                            If Button_ALTIMETER_M.BackColor <> Color.Green Then
                                RadioButton1.Checked = True
                                Exit Sub
                            End If
                            Application.DoEvents()
                        Loop
                        DataReceived = False

                        records_requested = records_requested + 1

                        ' A reply starting with "255" ends the download at once. Command 1 and the
                        ' read_bt reset below do not run on this path.
                        If Microsoft.VisualBasic.Left(line, 3) = "255" Then
                            RadioButton1.Checked = True
                            Exit Sub
                        End If

                        ' Short pause between requests.
                        TimerSleep(1)

                    Loop

                    TimerSleep(5)


                    'MEMORY IS EMPTY
                    BufferOut(0) = 0
                    ' After the request loop a final command is sent and its single reply awaited
                    ' before reading is turned off.
                    BufferOut(1) = 1

                    TextBox_INPUT.AppendText("'S: " & BufferOut(1) & vbNewLine)

                    hidWriteEx(VendorID, ProductID, BufferOut(0))

                    Do While DataReceived = False
                        ' An unplugged device sends no reply, so the command ends there.
                        If Button_ALTIMETER_M.BackColor <> Color.Green Then
                            RadioButton1.Checked = True
                            Exit Sub
                        End If
                        Application.DoEvents()
                    Loop

                    DataReceived = False

                    TimerSleep(100)


                    DataReceived = False

                    ' Reading goes off only on this path; returning to RadioButton1 re-enters the
                    ' handler with Checked False, which exits at once.
                    read_bt = False

                    RadioButton1.Checked = True

                End If
            Else

                If MsgBox("USB NOT CONNECTED", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MESSAGE") = MsgBoxResult.Ok Then
                    RadioButton1.Checked = True

                    Exit Sub
                Else


                    Exit Sub
                End If
            End If
        Else

            Exit Sub

        End If

    End Sub

    Private Sub RadioButton_SAVE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_SAVE.CheckedChanged

        If RadioButton_SAVE.Checked = True Then
            If MsgBox("SAVE FLIGHT DATA TO FILE", MsgBoxStyle.OkCancel + MsgBoxStyle.Critical + MsgBoxStyle.Question, _
                      "MESSAGE") = MsgBoxResult.Cancel Then
                RadioButton1.Checked = True

                Exit Sub
            Else

                'START SAVE STRING----------------------------

                SaveString = "'*****************************************************************************" & vbNewLine & _
                                   "'**************************** GARVEVEL APP v.1.00 ***************************" & vbNewLine & _
                                   "'                                                                           **" & vbNewLine & _
                                   "'    GARVEVEL APP - ALTIMETER M                                            **" & vbNewLine & _
                                   "'    Copyright (C) <2014>  <JOHN SAMPLE>" & vbTab & vbTab & vbTab & vbTab & "    **" & vbNewLine & _
                                   "'" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "    **" & vbNewLine & _
                                   "'    This program is free software: you can redistribute it and/or modify   **" & vbNewLine & _
                                   "'    it under the terms of the GNU General Public License as published by   **" & vbNewLine & _
                                   "'    the Free Software Foundation, either version 3 of the License, or      **" & vbNewLine & _
                                   "'    (at your option) any later version." & vbTab & vbTab & vbTab & vbTab & "    **" & vbNewLine & _
                                   "'" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "    **" & vbNewLine & _
                                   "'    This program is distributed in the hope that it will be useful,        **" & vbNewLine & _
                                   "'    but WITHOUT ANY WARRANTY; without even the implied warranty of         **" & vbNewLine & _
                                   "'    MERCHANTABILITY or FITNESS FOR A PARTICULAR PURPOSE.  See the          **" & vbNewLine & _
                                   "'    GNU General Public License for more details.                           **" & vbNewLine & _
                                   "'" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "    **" & vbNewLine & _
                                   "'    You should have received a copy of the GNU General Public License      **" & vbNewLine & _
                                   "'    along with this program.  If not, see <http://www.gnu.org/licenses/>.  **" & vbNewLine & _
                                   "'" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "    **" & vbNewLine & _
                                   "' JOHN SAMPLE" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "    **" & vbNewLine & _
                                   "' author@mail.example " & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & " " & vbTab & "    **" & vbNewLine & _
                                   "' www.altimeter.example " & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "    **" & vbNewLine & _
                                   "' www.blog.altimeter.example " & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "    **" & vbNewLine & _
                                   "'*****************************************************************************" & vbNewLine & _
                                   "'*****************************************************************************" & vbNewLine & _
                                   "'" & vbNewLine & _
                                   "'" & vbNewLine & _
                                   "'*****************************************************************************" & vbNewLine & _
                                   "'*********************************** DEVICE **********************************" & vbNewLine & _
                                   "'ALTIMETER M" & vbNewLine & _
                                   "'*****************************************************************************" & vbNewLine & _
                                   "'*********************************** OUTPUT DATA *****************************" & vbNewLine

                'END SAVE STRING-----------------------------------

                temp_string_array = TextBox_INPUT.Lines

                ' The header lines all begin with an apostrophe, which RadioButton_OPEN skips when
                ' reading. UBound - 1 stops before the last element of Lines, which is empty when
                ' the log ends with vbNewLine.
                For i = 0 To UBound(temp_string_array) - 1

                    temp_string_array(i) = Replace(temp_string_array(i), "'S: ", "", 1, -1)
                    temp_string_array(i) = Replace(temp_string_array(i), "'R: ", "", 1, -1)

                Next

                For i = 0 To UBound(temp_string_array) - 1

                    ' After the prefixes are stripped only device data lines start with D, so sent
                    ' command numbers and other replies are dropped. Every "D;" in the line is
                    ' removed; for example "'R: D;7;1.5;20;99" becomes "7;1.5;20;99".
                    If Microsoft.VisualBasic.Left(temp_string_array(i), 1) = "D" Then
                        temp_string_array(i) = Replace(temp_string_array(i), "D;", "", 1, -1)

                        temp_string_array(i) = Trim(temp_string_array(i))

                        SaveString = SaveString & temp_string_array(i) & vbNewLine
                    End If

                Next

                SaveString = SaveString & "'*********************************** END OF DATA *****************************" & vbNewLine & _
                                          "'*****************************************************************************"


                saveFileDialog1.InitialDirectory = Directory.GetCurrentDirectory()
                saveFileDialog1.Filter = "TXT Files (*.txt*)|*.txt"

                ' Cancel writes nothing and returns to RadioButton1; WriteAllText with False
                ' replaces an existing file.
                If saveFileDialog1.ShowDialog() = DialogResult.OK Then

                    My.Computer.FileSystem.WriteAllText(saveFileDialog1.FileName, SaveString, False)

                Else
                    RadioButton1.Checked = True

                    Exit Sub
                End If

                'END SAVE FILE ---------------------------------------------------

                If MsgBox("FILE SAVED", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MESSAGE") = MsgBoxResult.Ok Then
                    RadioButton1.Checked = True

                    Exit Sub
                Else


                    Exit Sub
                End If

            End If

        Else


            Exit Sub
        End If


    End Sub

    ''' <summary>
    ''' Loads a file written by RadioButton_SAVE back into the log box and into dt_alt and dt_pre,
    ''' ready for Button_PLOT.
    ''' </summary>
    Private Sub RadioButton_OPEN_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_OPEN.CheckedChanged

        If RadioButton_OPEN.Checked = True Then
            If MsgBox("DATA IN LOG BOX WILL BE LOST", MsgBoxStyle.OkCancel + MsgBoxStyle.Critical + MsgBoxStyle.Question, _
                      "MESSAGE") = MsgBoxResult.Cancel Then
                RadioButton1.Checked = True

                Exit Sub
            Else

                ' Everything is cleared before the dialog opens, so cancelling it still leaves the
                ' log, tables and charts empty.
                TextBox_INPUT.Clear()
                Chart_PRE.Series("PRE").Points.Clear()
                Chart_ALT.Series("ALT").Points.Clear()
                Chart_VEL.Series("VEL").Points.Clear()
                dt_pre.Clear()
                dt_alt.Clear()
                dt_vel.Clear()

                OpenFileDialog1.Title = "Please Select a File"
                OpenFileDialog1.InitialDirectory = Directory.GetCurrentDirectory()
                OpenFileDialog1.Filter = "TXT Files (*.txt*)|*.txt"
                Try

                    If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                        Using sr As StreamReader = New StreamReader(OpenFileDialog1.FileName)

                            ' Seeding line with an apostrophe makes the first pass read the first
                            ' file line. The loop ends at the first empty line or at end of file,
                            ' where ReadLine returns Nothing, which VB compares equal to an empty
                            ' string.
                            line = "''''"

                            Do While line <> ""

                                ' Pumps messages once per line, so a long file keeps the form
                                ' responsive while it loads.
                                Application.DoEvents()

                                If Microsoft.VisualBasic.Left(line, 1) = "'" Then

                                    line = sr.ReadLine()

                                Else

                                    ' Each data line is echoed as "'R: D;" plus the line, so a
                                    ' later save writes it back unchanged, and the echo also
                                    ' appends it to temp.log.
                                    TextBox_INPUT.AppendText("'R: D;" & line & vbNewLine)

                                    '"CH0;CH1;CH2;CH3;"

                                    CH = line.Split(StringSeparators, StringSplitOptions.None)

                                    ' Field 1 is the time for both tables, fields 2 and 3 their
                                    ' readings. A line with fewer than four fields throws, the
                                    ' Catch reports it, and the rows read so far stay.
                                    dt_alt.Rows.Add(New Object() {CH(1), CH(2)})

                                    dt_pre.Rows.Add(New Object() {CH(1), CH(3)})


                                    line = sr.ReadLine()

                                End If


                            Loop

                        End Using


                    End If


                Catch ex As Exception

                    MsgBox("CAN NOT OPEN THE FILE." & vbNewLine & vbNewLine & vbNewLine & ex.Message, , "ERROR")

                End Try


                RadioButton1.Checked = True

            End If

        End If

    End Sub


    'LOAD ALT PRE and VEL
    Private Sub Button_PLOT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_PLOT.Click


        'LOAD MEMORY CHARTS ALT PRE and VEL

        Chart_PRE.Series("PRE").Points.Clear()
        ' Only the chart series are cleared; the tables come from a live run or from
        ' RadioButton_OPEN.
        Chart_ALT.Series("ALT").Points.Clear()
        Chart_VEL.Series("VEL").Points.Clear()


        ' PRE AND ALT LOAD
        Chart_PRE.ChartAreas("PRE").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
        Chart_PRE.ChartAreas("PRE").AxisX.MajorGrid.Enabled = True

        Chart_PRE.ChartAreas("PRE").AxisY.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
        Chart_PRE.ChartAreas("PRE").AxisY.MajorGrid.Enabled = True
        Chart_PRE.ChartAreas("PRE").AxisY.LabelStyle.Enabled = True

        Chart_PRE.ChartAreas("PRE").CursorX.IsUserEnabled = True
        Chart_PRE.ChartAreas("PRE").CursorX.IsUserSelectionEnabled = True


        Chart_PRE.ChartAreas("PRE").AxisY.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
        Chart_PRE.ChartAreas("PRE").AxisX.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All

        Chart_ALT.ChartAreas("ALT").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
        Chart_ALT.ChartAreas("ALT").AxisX.MajorGrid.Enabled = True

        Chart_ALT.ChartAreas("ALT").AxisY.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
        Chart_ALT.ChartAreas("ALT").AxisY.MajorGrid.Enabled = True
        Chart_ALT.ChartAreas("ALT").AxisY.LabelStyle.Enabled = True

        Chart_ALT.ChartAreas("ALT").CursorX.IsUserEnabled = True
        Chart_ALT.ChartAreas("ALT").CursorX.IsUserSelectionEnabled = True

        Chart_ALT.ChartAreas("ALT").AxisY.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
        Chart_ALT.ChartAreas("ALT").AxisX.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All


        ' VEL LOAD
        Chart_VEL.ChartAreas("VEL").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
        Chart_VEL.ChartAreas("VEL").AxisX.MajorGrid.Enabled = True

        Chart_VEL.ChartAreas("VEL").AxisY.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
        Chart_VEL.ChartAreas("VEL").AxisY.MajorGrid.Enabled = True
        Chart_VEL.ChartAreas("VEL").AxisY.LabelStyle.Enabled = True

        Chart_VEL.ChartAreas("VEL").CursorX.IsUserEnabled = True
        Chart_VEL.ChartAreas("VEL").CursorX.IsUserSelectionEnabled = True

        Chart_VEL.ChartAreas("VEL").AxisY.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
        Chart_VEL.ChartAreas("VEL").AxisX.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All

        'LOOK FOR TAKE OFF
        For i = 0 To dt_alt.Rows.Count - 6

            ' Take-off is the first row i where rows i to i+5 rise strictly five times in a row,
            ' so 0,1,3,6,10,15 starting at row 40 gives start_alt 40. With fewer than six rows or
            ' no such rise, start_alt keeps its previous value.
            If (Double.Parse(dt_alt.Rows(i + 5)(1))) > Double.Parse((dt_alt.Rows(i + 4)(1))) _
                AndAlso Double.Parse(dt_alt.Rows(i + 4)(1)) > Double.Parse(dt_alt.Rows(i + 3)(1)) _
                AndAlso Double.Parse(dt_alt.Rows(i + 3)(1)) > Double.Parse(dt_alt.Rows(i + 2)(1)) _
                AndAlso Double.Parse(dt_alt.Rows(i + 2)(1)) > Double.Parse(dt_alt.Rows(i + 1)(1)) _
                AndAlso Double.Parse(dt_alt.Rows(i + 1)(1)) > Double.Parse(dt_alt.Rows(i + 0)(1)) Then

                start_alt = i
                start_pre = i

                Exit For

            End If

        Next

        'LOOK FOR LANDING
        For i = 0 To dt_alt.Rows.Count - 1

            ' Landing is the first row after start_alt at or below zero; without one, the loop
            ' leaves end_alt at the last row.
            If (Double.Parse(dt_alt.Rows(i)(1)) <= 0 And i > start_alt) Then
                end_alt = i
                end_pre = i
                Exit For
            End If

            end_alt = i
            end_pre = i
        Next

        ' When end_alt is the last row, a second search after start_alt looks for six equal
        ' readings at or below 5, so 2,2,2,2,2,2 starting at row 900 sets end_alt 900; if none is
        ' found, the last row stays.
        If end_alt = dt_alt.Rows.Count - 1 Then

            For i = 0 To dt_alt.Rows.Count - 6

                If (Double.Parse(dt_alt.Rows(i + 0)(1)) = Double.Parse(dt_alt.Rows(i + 1)(1))) _
                AndAlso (Double.Parse(dt_alt.Rows(i + 1)(1)) = Double.Parse(dt_alt.Rows(i + 2)(1))) _
                AndAlso (Double.Parse(dt_alt.Rows(i + 2)(1)) = Double.Parse(dt_alt.Rows(i + 3)(1))) _
                AndAlso (Double.Parse(dt_alt.Rows(i + 3)(1)) = Double.Parse(dt_alt.Rows(i + 4)(1))) _
                AndAlso (Double.Parse(dt_alt.Rows(i + 4)(1)) = Double.Parse(dt_alt.Rows(i + 5)(1))) _
                AndAlso i > start_alt _
                AndAlso Double.Parse(dt_alt.Rows(i + 0)(1)) <= 5 Then

                    end_alt = i
                    end_pre = i
                    Exit For
                End If

            Next
        End If

        ' Typed Xmin and Xmax override both ends as row indexes, not times, and Integer.Parse
        ' throws on anything but a whole number.
        If TextBox_Xmin.Text <> "" Then
            start_alt = Integer.Parse(TextBox_Xmin.Text)
            start_pre = Integer.Parse(TextBox_Xmin.Text)
        End If

        If TextBox_Xmax.Text <> "" Then
            end_alt = Integer.Parse(TextBox_Xmax.Text)
            end_pre = Integer.Parse(TextBox_Xmax.Text)
        End If


        alt_min = 1000000
        pre_min = 1000000
        vel_min = 1000000
        alt_max = -1000000
        pre_max = -1000000
        vel_max = -1000000

        max_altitude = -1000000
        max_altitude_position = 0

        max_velocity_position = 0
        max_velocity_asc = -100000
        max_velocity_des = -100000
        max_velocity = -100000

        Label_Xsp.Text = "Xsp=" & start_alt.ToString
        Label_Xep.Text = "Xep=" & end_alt.ToString

        'LOOK FOR APOGEE AND SET APOGEE VALUES
        For i = start_alt To end_alt

            ' The >= test makes a flat top resolve to its last row. The offset from start_alt
            ' matches chart point indexes, because each series is filled from that row.
            If (Double.Parse(dt_alt.Rows(i)(1)) >= max_altitude) Then
                max_altitude = Double.Parse(dt_alt.Rows(i)(1))
                max_altitude_position = i - start_alt
            End If

        Next

        Label_ALmax.Text = "ALmax=" & Math.Round(max_altitude, 0).ToString & " m"

        ' Times come from column 0. Example: start at 10.0 s, apogee at 20.0 s, end at 45.0 s and
        ' 300 m give Tasc 10, Tdes 25, Vasc 30 and Vdes 12. With apogee on the start row the
        ' divisor is 0, and Double division gives Infinity or NaN instead of throwing.
        Label_Tasc.Text = "Tasc=" & Math.Round(((Double.Parse(dt_alt.Rows(max_altitude_position + start_alt)(0))) - (Double.Parse(dt_alt.Rows(start_alt)(0)))), 2).ToString & " sec"
        Label_Tdes.Text = "Tdes=" & Math.Round(((Double.Parse(dt_alt.Rows(end_alt)(0))) - (Double.Parse(dt_alt.Rows(max_altitude_position + start_alt)(0)))), 2).ToString & " sec"

        Label_Vasc.Text = "Vasc=" & Math.Round((max_altitude / ((Double.Parse(dt_alt.Rows(max_altitude_position + start_alt)(0))) - (Double.Parse(dt_alt.Rows(start_alt)(0))))), 0).ToString & " m/sec"
        Label_Vdes.Text = "Vdes=" & Math.Round((max_altitude / ((Double.Parse(dt_alt.Rows(end_alt)(0))) - (Double.Parse(dt_alt.Rows(max_altitude_position + start_alt)(0))))), 0).ToString & " m/sec"

        Dim typed As Double
        For i = start_alt To end_alt

            'SET ALT LIMITS
            If (Double.Parse(dt_alt.Rows(i)(1)) >= alt_max) Then
                alt_max = Double.Parse(dt_alt.Rows(i)(1))
            End If
            If (Double.Parse(dt_alt.Rows(i)(1)) <= alt_min) Then
                alt_min = Double.Parse(dt_alt.Rows(i)(1))
            End If

            'SET ALT CHART LIMITS AND PLOT ALT
            If Double.TryParse(TextBox_Ymin.Text, typed) Then
                ' Limits are reset on every row, so after the loop they cover the whole range. A
                ' typed Ymin or Ymax overrides the data limit; one that is not a number yet, such
                ' as a lone "-", does not.
                Chart_ALT.ChartAreas("ALT").AxisY.Minimum = typed
            Else
                Chart_ALT.ChartAreas("ALT").AxisY.Minimum = alt_min - 2
            End If

            If Double.TryParse(TextBox_Ymax.Text, typed) Then
                Chart_ALT.ChartAreas("ALT").AxisY.Maximum = typed
            Else
                Chart_ALT.ChartAreas("ALT").AxisY.Maximum = alt_max + 2
            End If


            ' Example: start_alt 40 and a time of 2.5 give 2.5 - 40 * 0.025 = 1.5. Points are
            ' added from start_alt onward, so point k is row start_alt + k.
            time_stamp = Math.Round((Double.Parse(dt_alt.Rows(i)(0))) - (start_alt * 0.025), 3)


            Chart_ALT.Series("ALT").Points.AddXY(time_stamp.ToString, Double.Parse(dt_alt.Rows(i)(1)))


            Chart_ALT.Series("ALT").ToolTip = "#AXISLABEL sec : #VALY m"
        Next

        'FILL dt_vel USING dt_alt 
        dt_vel.Clear()
        ' dt_vel gets exactly one row per dt_alt row over the whole table, not just the flight, so
        ' row i of both tables lines up. Row 0 and the last row get speed 0, and at least six rows
        ' are needed.
        dt_vel.Rows.Add(New Object() {dt_alt.Rows(0)(0), 0})

        x1 = Double.Parse(dt_alt.Rows(0)(1))
        x2 = Double.Parse(dt_alt.Rows(1)(1))
        x3 = Double.Parse(dt_alt.Rows(2)(1))
        ' Rows 1 and Count-2 use the change between two overlapping 3-row averages; rows with
        ' enough neighbours use 5-row averages.
        a1 = (x1 + x2 + x3) / 3

        x1 = Double.Parse(dt_alt.Rows(1)(1))
        x2 = Double.Parse(dt_alt.Rows(2)(1))
        x3 = Double.Parse(dt_alt.Rows(3)(1))
        a2 = (x1 + x2 + x3) / 3

        dt_vel.Rows.Add(New Object() {dt_alt.Rows(1)(0), Math.Abs((a2 - a1) / 0.025)})

        x1 = Double.Parse(dt_alt.Rows(0)(1))
        x2 = Double.Parse(dt_alt.Rows(1)(1))
        x3 = Double.Parse(dt_alt.Rows(2)(1))
        x4 = Double.Parse(dt_alt.Rows(3)(1))
        x5 = Double.Parse(dt_alt.Rows(4)(1))
        a1 = (x1 + x2 + x3 + x4 + x5) / 5

        x1 = Double.Parse(dt_alt.Rows(1)(1))
        x2 = Double.Parse(dt_alt.Rows(2)(1))
        x3 = Double.Parse(dt_alt.Rows(3)(1))
        x4 = Double.Parse(dt_alt.Rows(4)(1))
        x5 = Double.Parse(dt_alt.Rows(5)(1))
        a2 = (x1 + x2 + x3 + x4 + x5) / 5

        dt_vel.Rows.Add(New Object() {dt_alt.Rows(2)(0), Math.Abs((a2 - a1) / 0.025)})

        ' The two 5-row averages are centred on rows i and i+1, so a2 - a1 reduces to (row i+3 -
        ' row i-2) / 5. Example: altitudes 10,12,14,16,18,20 give a1 14 and a2 16, so speed is 2 /
        ' 0.025 = 80. Math.Abs makes falling speeds positive.
        For i = 3 To dt_alt.Rows.Count - 4

            x1 = Double.Parse(dt_alt.Rows(i - 2)(1))
            x2 = Double.Parse(dt_alt.Rows(i - 1)(1))
            x3 = Double.Parse(dt_alt.Rows(i - 0)(1))
            x4 = Double.Parse(dt_alt.Rows(i + 1)(1))
            x5 = Double.Parse(dt_alt.Rows(i + 2)(1))
            a1 = (x1 + x2 + x3 + x4 + x5) / 5

            x1 = Double.Parse(dt_alt.Rows(i - 1)(1))
            x2 = Double.Parse(dt_alt.Rows(i - 0)(1))
            x3 = Double.Parse(dt_alt.Rows(i + 1)(1))
            x4 = Double.Parse(dt_alt.Rows(i + 2)(1))
            x5 = Double.Parse(dt_alt.Rows(i + 3)(1))
            a2 = (x1 + x2 + x3 + x4 + x5) / 5

            dt_vel.Rows.Add(New Object() {dt_alt.Rows(i)(0), Math.Abs((a2 - a1) / 0.025)})

        Next

        ' The last rows mirror the first ones: a 5-row pair at Count-3, a 3-row pair at Count-2,
        ' then 0 for the last row.
        x1 = Double.Parse(dt_alt.Rows(dt_alt.Rows.Count - 6)(1))
        x2 = Double.Parse(dt_alt.Rows(dt_alt.Rows.Count - 5)(1))
        x3 = Double.Parse(dt_alt.Rows(dt_alt.Rows.Count - 4)(1))
        x4 = Double.Parse(dt_alt.Rows(dt_alt.Rows.Count - 3)(1))
        x5 = Double.Parse(dt_alt.Rows(dt_alt.Rows.Count - 2)(1))
        a1 = (x1 + x2 + x3 + x4 + x5) / 5

        x1 = Double.Parse(dt_alt.Rows(dt_alt.Rows.Count - 5)(1))
        x2 = Double.Parse(dt_alt.Rows(dt_alt.Rows.Count - 4)(1))
        x3 = Double.Parse(dt_alt.Rows(dt_alt.Rows.Count - 3)(1))
        x4 = Double.Parse(dt_alt.Rows(dt_alt.Rows.Count - 2)(1))
        x5 = Double.Parse(dt_alt.Rows(dt_alt.Rows.Count - 1)(1))
        a2 = (x1 + x2 + x3 + x4 + x5) / 5

        dt_vel.Rows.Add(New Object() {dt_alt.Rows(dt_alt.Rows.Count - 3)(0), Math.Abs((a2 - a1) / 0.025)})

        x1 = Double.Parse(dt_alt.Rows(dt_alt.Rows.Count - 4)(1))
        x2 = Double.Parse(dt_alt.Rows(dt_alt.Rows.Count - 3)(1))
        x3 = Double.Parse(dt_alt.Rows(dt_alt.Rows.Count - 2)(1))
        a1 = (x1 + x2 + x3) / 3

        x1 = Double.Parse(dt_alt.Rows(dt_alt.Rows.Count - 3)(1))
        x2 = Double.Parse(dt_alt.Rows(dt_alt.Rows.Count - 2)(1))
        x3 = Double.Parse(dt_alt.Rows(dt_alt.Rows.Count - 1)(1))
        a2 = (x1 + x2 + x3) / 3


        dt_vel.Rows.Add(New Object() {dt_alt.Rows(dt_alt.Rows.Count - 2)(0), Math.Abs((a2 - a1) / 0.025)})

        dt_vel.Rows.Add(New Object() {dt_alt.Rows(dt_alt.Rows.Count - 1)(0), 0})

        '----------------MODEL SPEED LIMITS-----------------------------

        For i = start_alt + 2 To end_alt - 2

            ' Weighted least-squares line through rows i-2 to i+2, with x the time and y the raw
            ' speed, weights 0.34847330183407, 0.892953309962912, 1, 0.892953309962912,
            ' 0.34847330183407; column 2 is their sum. D = Sw*Swx2 - Swx^2, intercept b =
            ' (Swx2*Swy - Swx*Swxy)/D, slope m = (Sw*Swxy - Swx*Swy)/D, and y1 = m*x + b at row i,
            ' rounded to 2 decimals. The loop bounds keep each window inside the flight.
            dt_vel.Rows(i)(2) = 3.48285322359396
            dt_vel.Rows(i)(3) = 0.34847330183407 * dt_vel.Rows(i - 2)(0) + 0.892953309962912 * dt_vel.Rows(i - 1)(0) + 1 * dt_vel.Rows(i - 0)(0) + 0.892953309962912 * dt_vel.Rows(i + 1)(0) + 0.34847330183407 * dt_vel.Rows(i + 2)(0)
            dt_vel.Rows(i)(4) = 0.34847330183407 * (dt_vel.Rows(i - 2)(0)) ^ 2 + 0.892953309962912 * (dt_vel.Rows(i - 1)(0)) ^ 2 + 1 * (dt_vel.Rows(i - 0)(0)) ^ 2 + 0.892953309962912 * (dt_vel.Rows(i + 1)(0)) ^ 2 + 0.34847330183407 * (dt_vel.Rows(i + 2)(0)) ^ 2
            dt_vel.Rows(i)(5) = 0.34847330183407 * dt_vel.Rows(i - 2)(1) + 0.892953309962912 * dt_vel.Rows(i - 1)(1) + 1 * dt_vel.Rows(i - 0)(1) + 0.892953309962912 * dt_vel.Rows(i + 1)(1) + 0.34847330183407 * dt_vel.Rows(i + 2)(1)
            dt_vel.Rows(i)(6) = 0.34847330183407 * dt_vel.Rows(i - 2)(0) * dt_vel.Rows(i - 2)(1) + 0.892953309962912 * dt_vel.Rows(i - 1)(0) * dt_vel.Rows(i - 1)(1) + 1 * dt_vel.Rows(i - 0)(0) * dt_vel.Rows(i - 0)(1) + 0.892953309962912 * dt_vel.Rows(i + 1)(0) * dt_vel.Rows(i + 1)(1) + 0.34847330183407 * dt_vel.Rows(i + 2)(0) * dt_vel.Rows(i + 2)(1)
            dt_vel.Rows(i)(7) = dt_vel.Rows(i)(2) * dt_vel.Rows(i)(4) - (dt_vel.Rows(i)(3)) ^ 2
            dt_vel.Rows(i)(8) = (dt_vel.Rows(i)(4) * dt_vel.Rows(i)(5) - dt_vel.Rows(i)(3) * dt_vel.Rows(i)(6)) / dt_vel.Rows(i)(7)
            dt_vel.Rows(i)(9) = (dt_vel.Rows(i)(2) * dt_vel.Rows(i)(6) - dt_vel.Rows(i)(3) * dt_vel.Rows(i)(5)) / dt_vel.Rows(i)(7)
            dt_vel.Rows(i)(10) = Math.Round(dt_vel.Rows(i)(9) * dt_vel.Rows(i)(0) + dt_vel.Rows(i)(8), 2)

        Next

        ' The fit needs two rows on each side, so the ends are pinned: the first and last flight
        ' rows get 0 and the rows next to them average their neighbours, so a y1 of 10 two rows in
        ' gives 5 one row in.
        dt_vel.Rows(start_alt + 0)(10) = 0
        dt_vel.Rows(start_alt + 1)(10) = (dt_vel.Rows(start_alt + 0)(10) + dt_vel.Rows(start_alt + 2)(10)) / 2
        dt_vel.Rows(end_alt - 0)(10) = 0
        dt_vel.Rows(end_alt - 1)(10) = (dt_vel.Rows(end_alt - 0)(10) + dt_vel.Rows(end_alt - 2)(10)) / 2


        '-------------------FIND VEL_POSITION------------------------------

        start_vel = start_pre
        end_vel = end_pre

        ' The ascent search stops 20 rows before apogee and the descent search starts 20 rows
        ' after it. When apogee lies within 20 rows of either end, that loop runs zero times and
        ' its label shows -100000.
        For i = start_alt To start_alt + max_altitude_position - 20
            If (Double.Parse(dt_vel.Rows(i)(10)) >= max_velocity_asc) Then
                max_velocity_asc = Math.Round(Double.Parse(dt_vel.Rows(i)(10)), 0)
            End If
        Next

        Label_Vmas.Text = "Vmas=" & max_velocity_asc.ToString & " m/sec"

        For i = start_alt + max_altitude_position + 20 To end_alt
            If (Double.Parse(dt_vel.Rows(i)(10)) >= max_velocity_des) Then
                max_velocity_des = Math.Round(Double.Parse(dt_vel.Rows(i)(10)), 0)
            End If
        Next
        Label_Vmde.Text = "Vmde=" & max_velocity_des.ToString & " m/sec"


        ' The >= test keeps the last row with the highest rounded speed; its offset from start_alt
        ' marks the chart points, and its altitude fills ALvma.
        For i = start_alt To end_alt

            'SET VEL LIMITS
            If (Double.Parse(dt_vel.Rows(i)(10)) >= max_velocity) Then
                max_velocity = Math.Round(Double.Parse(dt_vel.Rows(i)(10)), 0)
                max_velocity_altitude = Math.Round(Double.Parse(dt_alt.Rows(i)(1)), 0)
                time_stamp = Math.Round((Double.Parse(dt_vel.Rows(i)(0))) - (start_vel * 0.025), 2)
                max_velocity_position = i - start_alt
            End If

        Next

        Label_ALvma.Text = "ALvma=" & max_velocity_altitude.ToString & " m"


        ' start_vel and end_vel copy the pressure range, which equals the altitude range, so VEL
        ' point k is row start_vel + k. The limits are reset on each row, so after the loop they
        ' cover the whole range.
        For i = start_vel To end_vel
            If (Double.Parse(dt_vel.Rows(i)(10)) >= vel_max) Then
                vel_max = Double.Parse(dt_vel.Rows(i)(10))
            End If

            If (Double.Parse(dt_vel.Rows(i)(10)) <= vel_min) Then
                vel_min = Double.Parse(dt_vel.Rows(i)(10))
            End If

            If Double.TryParse(TextBox_Ymin.Text, typed) Then
                Chart_VEL.ChartAreas("VEL").AxisY.Minimum = typed
            Else
                Chart_VEL.ChartAreas("VEL").AxisY.Minimum = vel_min - 2
            End If

            If Double.TryParse(TextBox_Ymax.Text, typed) Then
                Chart_VEL.ChartAreas("VEL").AxisY.Maximum = typed
            Else
                Chart_VEL.ChartAreas("VEL").AxisY.Maximum = vel_max + 2
            End If


            time_stamp = Math.Round((Double.Parse(dt_vel.Rows(i)(0))) - (start_vel * 0.025), 3)

            Chart_VEL.Series("VEL").Points.AddXY(time_stamp.ToString, Double.Parse(dt_vel.Rows(i)(10)))


            Chart_VEL.Series("VEL").ToolTip = "#AXISLABEL sec : #VALY m/sec"
        Next


        ' Same plotting as altitude: running extremes, typed limits overriding them, and times
        ' shifted by the start row.
        For i = start_pre To end_pre


            If (Double.Parse(dt_pre.Rows(i)(1)) >= pre_max) Then
                pre_max = Double.Parse(dt_pre.Rows(i)(1))
            End If
            If (Double.Parse(dt_pre.Rows(i)(1)) <= pre_min) Then
                pre_min = Double.Parse(dt_pre.Rows(i)(1))
            End If


            'SET PRE CHART LIMITS AND PLOT PRE
            If Double.TryParse(TextBox_Ymin.Text, typed) Then
                Chart_PRE.ChartAreas("PRE").AxisY.Minimum = typed
            Else
                Chart_PRE.ChartAreas("PRE").AxisY.Minimum = pre_min - 2
            End If

            If Double.TryParse(TextBox_Ymax.Text, typed) Then
                Chart_PRE.ChartAreas("PRE").AxisY.Maximum = typed
            Else
                Chart_PRE.ChartAreas("PRE").AxisY.Maximum = pre_max + 2
            End If


            time_stamp = Math.Round((Double.Parse(dt_pre.Rows(i)(0))) - (start_pre * 0.025), 3)


            Chart_PRE.Series("PRE").Points.AddXY(time_stamp.ToString, Double.Parse(dt_pre.Rows(i)(1)))


            Chart_PRE.Series("PRE").ToolTip = "#AXISLABEL sec : #VALY KPa"
        Next


        '----------------------------- PLOT SPECIAL POINTS ---------------------------------------
        'PLOT max_velocity_position
        If max_velocity_position <> 0 Then
            ' Positions are offsets from the start row, which are point indexes in all three
            ' series because each was filled from that row; position 0 is not marked.
            Chart_ALT.Series("ALT").Points(max_velocity_position).BorderWidth = 7
            Chart_ALT.Series("ALT").Points(max_velocity_position).Color = Color.Red
            Chart_ALT.Series("ALT").Points(max_velocity_position).Label = "S_MAX"
            Chart_ALT.Series("ALT").Points(max_velocity_position).LabelForeColor = Color.Red

            Chart_PRE.Series("PRE").Points(max_velocity_position).BorderWidth = 7
            Chart_PRE.Series("PRE").Points(max_velocity_position).Color = Color.Red
            Chart_PRE.Series("PRE").Points(max_velocity_position).Label = "S_MAX"
            Chart_PRE.Series("PRE").Points(max_velocity_position).LabelForeColor = Color.Red

            Chart_VEL.Series("VEL").Points(max_velocity_position).BorderWidth = 7
            Chart_VEL.Series("VEL").Points(max_velocity_position).Color = Color.Red
            Chart_VEL.Series("VEL").Points(max_velocity_position).Label = "S_MAX"
            Chart_VEL.Series("VEL").Points(max_velocity_position).LabelForeColor = Color.Red

        End If


        'PLOT max_altitude_position
        If max_altitude_position <> 0 Then
            ' Apogee is marked the same way on all three series, skipped when it falls on the
            ' start row.
            Chart_ALT.Series("ALT").Points(max_altitude_position).BorderWidth = 7
            Chart_ALT.Series("ALT").Points(max_altitude_position).Color = Color.Red
            Chart_ALT.Series("ALT").Points(max_altitude_position).Label = "APOGEE"
            Chart_ALT.Series("ALT").Points(max_altitude_position).LabelForeColor = Color.Red

            Chart_PRE.Series("PRE").Points(max_altitude_position).BorderWidth = 7
            Chart_PRE.Series("PRE").Points(max_altitude_position).Color = Color.Red
            Chart_PRE.Series("PRE").Points(max_altitude_position).Label = "APOGEE"
            Chart_PRE.Series("PRE").Points(max_altitude_position).LabelForeColor = Color.Red

            Chart_VEL.Series("VEL").Points(max_altitude_position).BorderWidth = 7
            Chart_VEL.Series("VEL").Points(max_altitude_position).Color = Color.Red
            Chart_VEL.Series("VEL").Points(max_altitude_position).Label = "APOGEE"
            Chart_VEL.Series("VEL").Points(max_altitude_position).LabelForeColor = Color.Red

        End If

    End Sub

    ''' <summary>
    ''' Stopping on the first tick ends the wait loop in TimerSleep.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Timer2.Stop()

    End Sub

    ''' <summary>
    ''' Pauses for the given milliseconds while keeping the UI responsive: Timer2 stops itself on
    ''' its first Tick, which ends the loop. A WinForms Timer rejects an interval below 1. All
    ''' callers share Timer2, so a call from a handler during another wait restarts it with its own
    ''' interval, and one Tick ends both waits.
    ''' </summary>
    Public Sub TimerSleep(ByVal time As Integer)
        Timer2.Interval = time
        Timer2.Start()
        While Timer2.Enabled
            Application.DoEvents()
        End While

    End Sub

End Class
