Imports System.Globalization
Imports System.Xml

Public Class FileConversionsTests

    ''' <summary>
    ''' The four samples include a negative value and 0.00001, which the .plt export prints as
    ''' 1E-05, so every export must keep both sign and scale.
    ''' </summary>
    Private Shared ReadOnly Values As Double() = {0.5, -1.25, 2.125, 0.00001}

    Private Shared Function Load(ByVal strFilename As String) As SampleLoader.CapturedData
        Using oLoader As New SampleLoader
            Return oLoader.LoadXMLFile(strFilename)
        End Using
    End Function

    ''' <summary>
    ''' Writes a 0.004 s capture of the four values with its trigger at index 2, loads it, and saves
    ''' it with the given filter index to a new temporary file. A failed save fails the test with
    ''' its ErrorMessage. The filter indexes used below are 1 XML, 2 spreadsheet, 3 CSV, 4 TSV, 5 .m
    ''' script and 6 .plt script.
    ''' </summary>
    Private Shared Function Export(ByVal intFilterIndex As Integer, ByVal strExtension As String) As String
        Dim strFilename As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & strExtension)
        Using oConversion As New FileConversions(Load(Captures.WriteCapture(Values, 0.004, 2)))
            Dim sr As FileConversions.SaveResults = oConversion.Save(strFilename, intFilterIndex)
            Assert.True(sr.Status, sr.ErrorMessage)
        End Using
        Return strFilename
    End Function

    ''' <summary>
    ''' The rows after the header row, split at the separator.
    ''' </summary>
    Private Shared Function DataRows(ByVal strFilename As String, ByVal strHeader As String, ByVal separator As Char) As List(Of String())
        Dim lines As String() = File.ReadAllLines(strFilename)
        Dim rows As New List(Of String())
        ' Starts after the first line that equals the header. If no line matches, IndexOf gives -1
        ' and every line is returned.
        For i As Integer = Array.IndexOf(lines, strHeader) + 1 To lines.Length - 1
            rows.Add(lines(i).Split(separator))
        Next
        Return rows
    End Function

    <Fact>
    Public Sub XMLExportReopensWithTheSameProfileAndSamples()
        Dim original As SampleLoader.CapturedData = Load(Captures.WriteCapture(Values, 0.004, 2))
        Dim copy As SampleLoader.CapturedData = Load(Export(1, ".XML"))
        Assert.True(copy.ValidData)
        ' Each reading is fetched by name with late binding and compared by its Formatted text, so
        ' each profile field must survive the export and print the same way.
        For Each name As String In New String() {"triggerMode", "triggerKind", "triggerLevel", "triggerSensitivity", "attenuation", "voltageDiv", "timeDiv", "sampleDiv", "SampleFrequency"}
            Assert.Equal(CallByName(original.ProfileInfo, name, CallType.Get).Formatted, CallByName(copy.ProfileInfo, name, CallType.Get).Formatted)
        Next
        Assert.Equal(original.ProfileInfo.firmware, copy.ProfileInfo.firmware)
        Assert.Equal(original.ProfileInfo.fileNumber, copy.ProfileInfo.fileNumber)
        Assert.Equal(2, copy.ProfileInfo.triggerIndex)
        Assert.Equal(4, copy.ProfileInfo.sampleCount)
        ' A range of 0.004 s for 4 samples is 0.001 s per sample, the step that the delimited
        ' exports show in their Time column.
        Assert.Equal(0.004, copy.ProfileInfo.timeRange)
        Assert.Equal(Values, copy.Traces(0).Value.ConvertAll(Function(point) point.Val).ToArray())
        ' Seq is the position of the sample, so the fourth point reads 3.
        Assert.Equal(3, copy.Traces(0).Value(3).Seq)
    End Sub

    <Fact>
    Public Sub DelimitedExportsReadBackTheSamples()
        Dim csv As List(Of String()) = DataRows(Export(3, ".csv"), "Sequence,Time,Value", ","c)
        Dim tsv As List(Of String()) = DataRows(Export(4, ".TSV"), "Sequence" & vbTab & "Time" & vbTab & "Value", ControlChars.Tab)
        For Each rows As List(Of String()) In {csv, tsv}
            Assert.Equal(Values.Length, rows.Count)
            For i As Integer = 0 To Values.Length - 1
                Assert.Equal(i, Integer.Parse(rows(i)(0), CultureInfo.InvariantCulture))
                ' Time is i * 0.001; it is compared to 12 decimal places to allow for rounding in
                ' the text.
                Assert.Equal(i * 0.001, Double.Parse(rows(i)(1), CultureInfo.InvariantCulture), 12)
                ' Values are compared exactly, so the text must hold each one without rounding.
                Assert.Equal(Values(i), Double.Parse(rows(i)(2), CultureInfo.InvariantCulture))
            Next
        Next
        ' The profile is written too, with its decimal point in the invariant form.
        Assert.Contains("timeRange,0.004", File.ReadAllText(Export(3, ".csv")))
    End Sub

    <Fact>
    Public Sub ScriptExportsHoldTheDataAndAPlot()
        Dim matlab As String = Export(5, ".m")
        ' The first data row of the .m script is sequence 0, time 0 and value 0.5, separated by
        ' spaces.
        Assert.Equal(New String() {"0", "0", "0.5"}, DataRows(matlab, "data = [", " "c)(0))
        Assert.Contains("plot(Time, Value);", File.ReadAllText(matlab))
        Dim gnuplot As String = Export(6, ".plt")
        Dim rows As List(Of String()) = DataRows(gnuplot, "plot '-' using 2:3 with lines title ""Value""", " "c)
        ' Row 3 holds the last sample, with 0.00001 printed as 1E-05; row 4 is the "e" line that
        ' ends the inline '-' data.
        Assert.Equal(New String() {"3", "0.003", "1E-05"}, rows(3))
        Assert.Equal("e", rows(4)(0))
    End Sub

    <Fact>
    Public Sub SpreadsheetExportHoldsTheSamplesAsNumbers()
        Dim xmldoc As New XmlDocument
        xmldoc.Load(Export(2, ".xsl"))
        Dim ns As New XmlNamespaceManager(xmldoc.NameTable)
        ns.AddNamespace("ss", "urn:schemas-microsoft-com:office:spreadsheet")
        Dim numbers As XmlNodeList = xmldoc.SelectNodes("/ss:Workbook/ss:Worksheet/ss:Table/ss:Row/ss:Cell/ss:Data[@ss:Type='Number']", ns)
        ' Each sample gives three numeric cells (sequence, time, value), so cell 5 is the second
        ' sample's value.
        Assert.Equal(Values.Length * 3, numbers.Count)
        Assert.Equal("-1.25", numbers(5).InnerText)
    End Sub

    <Fact>
    Public Sub SaveReportsAWriteThatFails()
        Using oConversion As New FileConversions(Load(Captures.WriteCapture(Values, 0.004, 2)))
            ' Every format, 1 to 6, must report failure with a message, rather than throw, when
            ' the target folder does not exist.
            For intFilterIndex As Integer = 1 To 6
                Dim sr As FileConversions.SaveResults = oConversion.Save(Path.Combine(Path.GetTempPath(), "missing-folder", "capture"), intFilterIndex)
                Assert.False(sr.Status)
                Assert.False(String.IsNullOrEmpty(sr.ErrorMessage))
            Next
        End Using
    End Sub
End Class
