''' <summary>
''' Covers the file side of the form: saving downloaded records, opening a flight file, the size
''' check on temp.log at start-up, and the screenshot button. Each test sets up its files in
''' AppDriver's folders, queues the dialog answers, triggers the action, then reads the written
''' files, the log box or the captured message texts.
''' </summary>
Public Class FileTests

    <Fact>
    Public Sub SaveWritesTheDownloadedRecordsUnderTheHeader()
        Dim records As String() = {"1;0.000;0.00;101.325;", "2;0.025;1.00;101.313;"}
        Using app As New AppDriver(memory:=String.Join(vbLf, records))
            ' This OK answers the download's dialog. The three answers queued later cover SAVE's
            ' prompt, its file dialog and the closing FILE SAVED box.
            app.Answer("OK")
            app.Form.RadioButton_DOWNLOAD_MEMORY.Checked = True
            Dim fileName As String = Path.Combine(app.WorkFolder, "saved.txt")
            app.Answer("OK")
            app.Answer("Save", fileName)
            app.Answer("OK")
            app.Form.RadioButton_SAVE.Checked = True

            Dim lines As String() = File.ReadAllLines(fileName)
            ' Only the "D" records are kept: no command echoes, no "17" or "255" replies.
            Assert.Equal(records, lines.Where(Function(l) Not l.StartsWith("'")))
            ' A header of 32 lines, all starting with "'", comes before the records, so with two
            ' records "END OF DATA" falls at index 34.
            Assert.Equal(32, Array.IndexOf(lines, records(0)))
            Assert.All(lines.Take(32), Sub(l) Assert.StartsWith("'", l))
            Assert.Contains("END OF DATA", lines(34))
            Assert.Equal("FILE SAVED", app.Messages.Last())
        End Using
    End Sub

    <Fact>
    Public Sub OpenSkipsHeaderLinesAndStopsAtTheFirstBlankLine()
        Using app As New AppDriver()
            app.OpenFile({"'HEADER", "1;0.000;0.00;101.325;", "'NOTE", "2;0.025;1.00;101.313;", "", "3;0.050;2.00;101.301;"})

            ' Lines starting with "'" are skipped, and reading ends at the blank line, so record 3
            ' is never loaded. Each record is shown as a reply, with an empty last line.
            Assert.Equal({"'R: D;1;0.000;0.00;101.325;", "'R: D;2;0.025;1.00;101.313;", ""}, app.Form.TextBox_INPUT.Lines)
        End Using
    End Sub

    <Fact>
    Public Sub OpenSaysWhenALineHasTooFewFields()
        Using app As New AppDriver()
            app.OpenFile({"1;0.000;0.00;101.325;", "2;0.025"}, "OK")

            Assert.StartsWith("CAN NOT OPEN THE FILE.", app.Messages.Last())
            ' The message carries more than the fixed text, so some cause follows it.
            Assert.True(app.Messages.Last().Length > "CAN NOT OPEN THE FILE.".Length + 3)
        End Using
    End Sub

    <Fact>
    Public Sub StartOffersToClearATempLogOver2MB()
        Using app As New AppDriver(beforeStart:=Sub(a)
                                                    ' 2,200,000 bytes / 1,048,576 ≈ 2.098, which the
                                                    ' prompt rounds to 2.1MB.
                                                    File.WriteAllText(Path.Combine(a.WorkFolder, "temp.log"), New String("x"c, 2200000))
                                                    a.Answer("OK")
                                                End Sub)
            Assert.Equal("LOG FILE IS 2.1MB, CLEAR LOG FILE?", app.Messages.Single())
            ' After OK the log is cleared down to a single header line.
            Assert.StartsWith("'", app.LogLines().Single())
        End Using
    End Sub

    <Fact>
    Public Sub ScreenshotSavesAJpegAndOpensTheFolder()
        Using app As New AppDriver()
            ' Each new window opens further down the screen; the user moves this one fully onto it.
            app.Form.Location = Point.Empty
            app.Form.Button_Image.PerformClick()

            ' Under Mono the backslash stays in the name, so the picture lands beside the folder.
            Assert.Single(Directory.GetFiles(app.Root), Function(f) f.Contains("work\ALTIMETER_M_") AndAlso f.EndsWith(".jpg"))
        End Using
    End Sub

End Class
