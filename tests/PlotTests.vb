Imports System.Globalization

Public Class PlotTests

    ''' <summary>
    ''' Altitudes, one a record 0.025 s apart: 20 records on the pad with a bump of four rises, a
    ''' climb of 1 m a record to 100 m, a flat top of three records, a descent of 0.5 m a record to
    ''' 0 m (record 321) and 20 records on the ground.
    ''' </summary>
    Private Shared Function Flight() As List(Of Double)
        Dim altitudes As New List(Of Double)
        For i As Integer = 0 To 19
            altitudes.Add(If(i >= 5 AndAlso i <= 8, (i - 4) * 0.1, 0))
        Next
        For i As Integer = 1 To 100
            altitudes.Add(i)
        Next
        altitudes.AddRange({100, 100})
        For i As Integer = 1 To 200
            altitudes.Add(100 - i * 0.5)
        Next
        altitudes.AddRange(Enumerable.Repeat(0.0, 20))
        Return altitudes
    End Function

    Private Shared Function Records(ByVal altitudes As IEnumerable(Of Double)) As IEnumerable(Of String)
        Return altitudes.Select(Function(a, i) String.Format(CultureInfo.InvariantCulture, "{0};{1:0.000};{2:0.00};{3:0.000};", i + 1, i * 0.025, a, 101.325 - a / 100))
    End Function

    Private Shared Function Results(ByVal app As AppDriver) As String()
        Dim f As GARVEVEL_APP = app.Form
        Return {f.Label_Xsp.Text, f.Label_Xep.Text, f.Label_ALmax.Text, f.Label_Tasc.Text, f.Label_Tdes.Text,
                f.Label_Vasc.Text, f.Label_Vdes.Text, f.Label_Vmas.Text, f.Label_Vmde.Text, f.Label_ALvma.Text}
    End Function

    <Fact>
    Public Sub PlotAnalysesTheFlightAndMarksApogeeAndTopSpeed()
        Using app As New AppDriver()
            app.OpenFile(Records(Flight()))
            app.Form.Button_PLOT.PerformClick()

            ' Take-off at the first of five rises (not the pad's bump), landing at the first 0 m,
            ' apogee on the last of the equal tops, 40 m/sec for the climb of 1 m a record.
            Assert.Equal({"Xsp=19", "Xep=321", "ALmax=100 m", "Tasc=2.55 sec", "Tdes=5 sec",
                          "Vasc=39 m/sec", "Vdes=20 m/sec", "Vmas=40 m/sec", "Vmde=20 m/sec", "ALvma=95 m"}, Results(app))
            For Each chart As DataVisualization.Charting.Chart In {app.Form.Chart_ALT, app.Form.Chart_PRE, app.Form.Chart_VEL}
                Dim points As DataVisualization.Charting.DataPointCollection = chart.Series(0).Points
                Assert.Equal(303, points.Count)
                Assert.Equal("APOGEE", points(102).Label)
                Assert.Equal("S_MAX", points(95).Label)
            Next
            Assert.Equal(100, app.Form.Chart_ALT.Series("ALT").Points(102).YValues(0))
        End Using
    End Sub

    <Fact>
    Public Sub TypedXminAndXmaxReplaceTheDetectedRecords()
        Using app As New AppDriver()
            app.OpenFile(Records(Flight()))
            app.Form.Button_PLOT.PerformClick()
            ' Plotted again with a smaller window, the speeds are those of that window alone.
            app.Form.TextBox_Xmin.Text = "10"
            app.Form.TextBox_Xmax.Text = "200"
            app.Form.Button_PLOT.PerformClick()

            Assert.Equal({"Xsp=10", "Xep=200", "ALmax=100 m", "Tasc=2.78 sec", "Tdes=1.98 sec",
                          "Vasc=36 m/sec", "Vdes=51 m/sec", "Vmas=40 m/sec", "Vmde=20 m/sec", "ALvma=95 m"}, Results(app))
            Assert.Equal(191, app.Form.Chart_ALT.Series("ALT").Points.Count)
        End Using
    End Sub

    <Fact>
    Public Sub LandingFallsBackToSixEqualReadingsAtOrBelow5m()
        Dim altitudes As List(Of Double) = Flight().Take(120).ToList()
        For i As Integer = 1 To 196
            altitudes.Add(100 - i * 0.5)
        Next
        altitudes.AddRange(Enumerable.Repeat(2.0, 20))
        Using app As New AppDriver()
            app.OpenFile(Records(altitudes))
            app.Form.Button_PLOT.PerformClick()

            Assert.Equal("Xep=315", app.Form.Label_Xep.Text)
        End Using
    End Sub

    <Fact>
    Public Sub YminAndYmaxMoveTheYAxesOfAllThreeCharts()
        Using app As New AppDriver()
            app.OpenFile(Records(Flight()))
            app.Form.Button_PLOT.PerformClick()
            Dim axes As DataVisualization.Charting.Axis() = {app.Form.Chart_ALT.ChartAreas("ALT").AxisY, app.Form.Chart_PRE.ChartAreas("PRE").AxisY, app.Form.Chart_VEL.ChartAreas("VEL").AxisY}

            app.Form.TextBox_Ymin.Text = "10"
            app.Form.TextBox_Ymax.Text = "50"
            Assert.All(axes, Sub(a) Assert.Equal({10.0, 50.0}, {a.Minimum, a.Maximum}))
            ' Typing "-5": the lone "-" leaves the axes as they are.
            app.Form.TextBox_Ymin.Text = "-"
            Assert.All(axes, Sub(a) Assert.Equal(10.0, a.Minimum))
            ' PLOT meanwhile takes the data limit.
            app.Form.Button_PLOT.PerformClick()
            Assert.Equal(-2.0, axes(0).Minimum)
            app.Form.TextBox_Ymin.Text = "-5"
            Assert.All(axes, Sub(a) Assert.Equal(-5.0, a.Minimum))

            app.Form.TextBox_Ymax.Text = ""
            app.Form.TextBox_Ymin.Text = ""
            ' Back to the data limits, 2 units out.
            Assert.Equal({-2.0, 102.0}, {axes(0).Minimum, axes(0).Maximum})
            Assert.Equal(98.325, axes(1).Minimum, 9)
            Assert.Equal(103.325, axes(1).Maximum, 9)
            Assert.Equal({-2.0, 42.0}, {axes(2).Minimum, axes(2).Maximum})
        End Using
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheLogChartsResultsAndLimits()
        Using app As New AppDriver()
            app.OpenFile(Records(Flight()))
            app.Form.TextBox_Xmax.Text = "300"
            app.Form.Button_PLOT.PerformClick()
            app.Answer("OK")
            app.Form.Button_CLEAR.PerformClick()

            Assert.Equal("", app.Form.TextBox_INPUT.Text)
            Assert.Empty(app.Form.Chart_ALT.Series("ALT").Points)
            Assert.Empty(app.Form.Chart_PRE.Series("PRE").Points)
            Assert.Equal({"Xsp=", "Xep=", "ALmax=", "Tasc=", "Tdes=", "Vasc=", "Vdes=", "Vmas=", "Vmde=", "ALvma="}, Results(app))
            Assert.Equal("", app.Form.TextBox_Xmax.Text)
        End Using
    End Sub

End Class
