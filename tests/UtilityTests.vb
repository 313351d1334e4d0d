Imports System.IO

''' <summary>The Utility, XmlHelper and FileLogger members that the dialog's paths rest on.</summary>
Public Class UtilityTests

    <Fact>
    Public Sub GetValueReadsTheNumberedCurrentRowOrGivesTheDefault()
        ' With the first row deleted, index 1 yields b's value "2", index 2 reaches c's DBNull and
        ' gets the default, and index 3 is out of range and gets the default.
        Dim table As New DataTable()
        table.Columns.Add("Key", GetType(String))
        table.Columns.Add("Value", GetType(Integer))
        table.Rows.Add("a", 1)
        table.Rows.Add("b", 2)
        table.Rows.Add("c", DBNull.Value)
        ' AcceptChanges must run first: deleting a row that is still Added removes it from Rows
        ' outright, whereas here it stays in Rows in the Deleted state, which GetValue and
        ' CurrentRowCount have to pass over.
        table.AcceptChanges()
        table.Rows(0).Delete()
        Assert.Equal("2", Utility.GetValue(table, "Value", 1))
        Assert.Equal("d", Utility.GetValue(table, "Value", 2, "d"))
        Assert.Equal("d", Utility.GetValue(table, "Value", 3, "d"))
        Assert.Equal("d", Utility.GetValue(table, "Missing", 1, "d"))
        Assert.Equal("2", Utility.GetValue(table, "Value", 1, "Key = 'b'", Nothing, "d"))
        Assert.Equal("d", Utility.GetValue(CType(Nothing, DataTable), "Value", 1, "d"))
        Assert.Equal("b", Utility.GetValue(table.Rows(1), "Key", "d"))
        Assert.Equal("d", Utility.GetValue(table.Rows(2), "Value", "d"))
        ' Rows.Count is still 3 here, so CurrentRowCount counts only the two rows that are not
        ' deleted.
        Assert.Equal(2, Utility.CurrentRowCount(table))
    End Sub

    <Fact>
    Public Sub IsSomethingCountsNeitherZeroNorEmptyNorNull()
        ' Zero, zero decimal, empty or null strings, DBNull, Date.MinValue, empty arrays and empty
        ' deferred queries all count as nothing, but the string "0" counts as something.
        Assert.False(Utility.IsSomething(0))
        Assert.False(Utility.IsSomething(0D))
        Assert.True(Utility.IsSomething("0"))
        Assert.False(Utility.IsSomething(""))
        Assert.False(Utility.IsSomething(CStr(Nothing)))
        Assert.False(Utility.IsSomething(DBNull.Value))
        Assert.False(Utility.IsSomething(Date.MinValue))
        Assert.False(Utility.IsSomething(New DataRow() {}))
        Assert.False(Utility.IsSomething(Enumerable.Empty(Of String)().Where(Function(s) True)))
        Assert.True(Utility.IsSomething({"x"}.Where(Function(s) True)))
    End Sub

    <Fact>
    Public Sub MillimetresBecomeInchesRoundedToSixPlaces()
        ' The result is rounded to six places: 250 / 25.4 = 9.8425196… gives "9.842520", while
        ' exact results such as 1 and 0.5 have no trailing zeros.
        Assert.Equal("1", Utility.MillimetersToInches(25.4))
        Assert.Equal("0.5", Utility.MillimetersToInches(12.7))
        Assert.Equal("9.842520", Utility.MillimetersToInches(250))
        ' The separator appears only between two present parts, and two absent parts give Nothing
        ' rather than an empty string.
        Assert.Equal("A B", Utility.Concatenate("A", "B", " "))
        Assert.Equal("A", Utility.Concatenate("A", Nothing, " "))
        Assert.Null(Utility.Concatenate(Nothing, "", " "))
    End Sub

    <Fact>
    Public Sub FractionsReadTheDigitsAfterThePointInACommaCulture()
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' German uses a comma as the decimal separator, so this checks that the fraction is read
        ' from the digits after the point in any culture; the Finally restores the thread's
        ' culture for later tests.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            Assert.Equal("2 3/4", Utility.GetFraction(2.75))
            ' 469.9 mm is 18.5 in, which is 1 ft and 6.5 in, hence 1'-6 1/2".
            Assert.Equal("1'-6 1/2""", Utility.MillimetersToInches(469.9, False, True, True))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    <Fact>
    Public Sub TrimEndAndTrimStartRemoveTheGivenNumberOfCharacters()
        Assert.Equal("abcd", Utility.TrimEnd("abcdef", 2))
        Assert.Equal("cdef", Utility.TrimStart("abcdef", 2))
    End Sub

    <Fact>
    Public Sub Base64FileHoldsTheWholeSourceFile()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "PrilaRoTests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        ' Lengths 1 and 4 are not multiples of three and so give padded Base64, 3 gives unpadded
        ' output, and 10000 checks a larger file.
        For Each size As Integer In {1, 3, 4, 10000}
            Dim content As Byte() = Enumerable.Range(0, size).Select(Function(i) CByte((i * 7) Mod 256)).ToArray()
            File.WriteAllBytes(Path.Combine(folder, "source"), content)
            Utility.CreateBase64File(Path.Combine(folder, "source"), Path.Combine(folder, "target"))
            ' The target is written on every pass, so a later pass matches only if the target file
            ' is replaced and not appended to.
            Assert.Equal(Convert.ToBase64String(content), Utility.ReadFile(Path.Combine(folder, "target")).ToString())
        Next
    End Sub

    <Fact>
    Public Sub AddTextElementWritesTheValueOrTheDefaultOrNothing()
        Dim document As New XmlDocument()
        Dim parent As XmlElement = XmlHelper.AddElement(document, "Parent")
        ' With neither a value nor a default, no element is created, and the last assertion shows
        ' that no "None" child was added.
        Assert.Null(XmlHelper.AddTextElement(document, parent, "None", Nothing, Nothing))
        Assert.Equal("", XmlHelper.AddTextElement(document, parent, "Empty", "", Nothing).InnerText)
        Assert.Equal("d", XmlHelper.AddTextElement(document, parent, "Default", Nothing, "d").InnerText)
        Assert.Equal("v", XmlHelper.AddTextElement(document, parent, "Value", "v", "d").InnerText)
        ' An empty value gives way to the default, but with no default it still gives an empty
        ' element.
        Assert.Equal("d", XmlHelper.AddTextElement(document, parent, "DefaultOverEmpty", "", "d").InnerText)
        Assert.Equal({"Empty", "Default", "Value", "DefaultOverEmpty"}, parent.ChildNodes.Cast(Of XmlNode).Select(Function(n) n.Name))
    End Sub

    <Fact>
    Public Sub FileLoggerStartsAFreshFileAndStampsEachLine()
        Dim fileName As String = Path.Combine(Path.GetTempPath(), "PrilaRoTests", Guid.NewGuid().ToString("N") & ".log")
        Directory.CreateDirectory(Path.GetDirectoryName(fileName))
        File.WriteAllText(fileName, "old" & Environment.NewLine)
        ' Given only a file name, the logger starts the file fresh, so the earlier "old" line is
        ' gone.
        Dim logger As New FileLogger(fileName)
        logger.AppendLine("first")
        ' Passing False leaves out the timestamp and tab, and Append ends no line, so "plain" and
        ' "second" share one line.
        logger.Append("plain", False)
        logger.AppendLine("second", False)
        Dim lines As String() = File.ReadAllLines(fileName)
        Assert.Equal(2, lines.Length)
        Assert.Matches("^.+\tfirst$", lines(0))
        Assert.Equal("plainsecond", lines(1))

        ' Passing False here keeps the existing file, so the lines written earlier stay and
        ' "third" is added as a third line.
        Dim kept As New FileLogger(fileName, False)
        kept.AppendLine("third", False)
        Assert.Equal("third", File.ReadAllLines(fileName).Last())
        Assert.Equal(3, File.ReadAllLines(fileName).Length)
    End Sub

End Class
