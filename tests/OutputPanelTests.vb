Imports System.IO

''' <summary>
''' The output panel: saving the set as DXF or SVG into a folder of its own, choosing the folder
''' and naming the file.
''' </summary>
Public Class OutputPanelTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own window, so format, file name and inputs start at their defaults.
    ''' </summary>
    Private ReadOnly window As New WindowsApplication1.MainWindow()
    ''' <summary>
    ''' A random name under the temp path gives each test an empty folder of its own, which the
    ''' missing-folder test relies on.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Public Sub New()
        Directory.CreateDirectory(folder)
        window.Show()
        ' This is set after Show, because Load fills the Directory box with My Documents and would
        ' overwrite an earlier value.
        window.TextBoxDirectory.Text = folder
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        window.Dispose()
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>
    ''' The writers export the outlines of the latest paint, as the user saw them.
    ''' </summary>
    Private Function Save(ByVal answer As String) As List(Of String)
        ' Refresh paints at once, so the written outlines are the gears rebuilt from the values
        ' just entered.
        window.Refresh()
        Return Answering(answer, AddressOf window.ButtonSave.PerformClick)
    End Function

    ''' <summary>
    ''' Ring, sun and six planets as closed polylines of 2*(n+1)*|z| + 1 vertices each, and the
    ''' centre, frame and six axle circles.
    ''' </summary>
    <Fact>
    Public Sub SavesTheSetAsDxf()
        ' The folder is empty, so no overwrite question comes before the success message.
        Assert.Equal({"File successfully saved!"}, Save("OK"))

        Dim lines As String() = File.ReadAllLines(Path.Combine(folder, "Gear.dxf"))
        Assert.Equal({"0", "SECTION", "2", "ENTITIES"}, lines.Take(4))
        Assert.Equal({"0", "ENDSEC", "0", "EOF"}, lines.Skip(lines.Length - 4))
        Dim polylines = Enumerable.Range(0, lines.Length).Where(Function(i) lines(i) = "POLYLINE").ToList()
        Assert.Equal(8, polylines.Count)
        ' Group code 70 with value 1 flags each polyline as closed.
        Assert.All(polylines, Sub(i) Assert.Equal({"70", "1"}, lines.Skip(i + 1).Take(2)))
        Assert.Equal(8, lines.Count(Function(line) line = "SEQEND"))
        Assert.Equal(8, lines.Count(Function(line) line = "CIRCLE"))
        ' The default 100 segments give 101 points per flank. The ring has 2·101·50 + 1 = 10101
        ' vertices, the sun 6869 and the planets 6·1617 = 9702, which makes 26672 in all.
        Assert.Equal(2 * 101 * 50 + 1 + 2 * 101 * 34 + 1 + 6 * (2 * 101 * 8 + 1), lines.Count(Function(line) line = "VERTEX"))
    End Sub

    ''' <summary>
    ''' Module 2 and 4 segments per flank reach the gears: the ring has 2*5*50 + 1 points and the
    ''' viewBox spans ± (48 + 3*2) mm, the frame circle.
    ''' </summary>
    <Fact>
    Public Sub SavesTheSetAsSvg()
        Enter(window, window.TextBoxModule, "2")
        Enter(window, window.TextBoxGearPoints, "4")
        window.RadioButton2.Checked = True
        Assert.Equal({"File successfully saved!"}, Save("OK"))

        Dim svg As New Xml.XmlDocument()
        ' XmlReader rejects a DOCTYPE by default; Ignore lets the file load without processing any
        ' DTD.
        Using reader = Xml.XmlReader.Create(Path.Combine(folder, "Gear.svg"), New Xml.XmlReaderSettings With {.DtdProcessing = Xml.DtdProcessing.Ignore})
            svg.Load(reader)
        End Using
        ' Parsing uses the invariant culture, so a dot is the decimal sign whatever the machine's
        ' culture is.
        Dim viewBox = svg.DocumentElement.GetAttribute("viewBox").Split(" "c).Select(Function(v) Double.Parse(v, Globalization.CultureInfo.InvariantCulture))
        ' The origin is at the centre and the width is twice 54: the ring tip radius 2·(50 - 2)/2
        ' = 48 plus three modules for the frame.
        Assert.Equal({-54.0, -54.0, 108.0, 108.0}, viewBox)
        Dim polylines = svg.GetElementsByTagName("polyline").Cast(Of Xml.XmlElement)().ToList()
        Assert.Equal(8, polylines.Count)
        ' Each point is written as x,y with one comma, so the ring's polyline has 2·(4+1)·50 + 1 =
        ' 501 commas.
        Assert.Equal(2 * 5 * 50 + 1, polylines(0).GetAttribute("points").Count(Function(c) c = ","c))
    End Sub

    ''' <summary>
    ''' Module 10 on a 200-tooth ring puts coordinates past 1000 mm: no group separator may split them.
    ''' </summary>
    <Fact>
    Public Sub LargeSetKeepsPlainNumbers()
        Enter(window, window.TextBoxModule, "10")
        Enter(window, window.TextBoxInternalGearTeeth, "-200")
        Enter(window, window.TextBoxGearPoints, "1")
        Assert.Equal({"File successfully saved!"}, Save("OK"))

        Dim lines As String() = File.ReadAllLines(Path.Combine(folder, "Gear.dxf"))
        ' The frame radius is 10·(200 - 2)/2 + 3·10 = 1020, written with eight decimals and no
        ' separator.
        Assert.Contains("1020.00000000", lines)
        Assert.DoesNotContain(lines, Function(line) line.Contains(","))
    End Sub

    <Fact>
    Public Sub ExistingFileIsOverwrittenOnlyAfterOk()
        Dim target As String = Path.Combine(folder, "Gear.dxf")
        File.WriteAllText(target, "old")

        ' Cancel on the overwrite question is the only dialog, and it leaves the old content in
        ' place.
        Dim question As String = Save("Cancel").Single()
        Assert.StartsWith("Overwrite ", question)
        Assert.EndsWith("Gear.dxf ?", question)
        Assert.Equal("old", File.ReadAllText(target))

        ' OK answers the question, and the success message then follows as the last dialog.
        Assert.Equal("File successfully saved!", Save("OK").Last())
        Assert.EndsWith("EOF", File.ReadAllText(target).Trim())
    End Sub

    <Fact>
    Public Sub MissingFolderIsReportedAndNothingWritten()
        window.TextBoxDirectory.Text = Path.Combine(folder, "missing")
        ' Only one message appears, and the test folder stays empty: neither the missing folder
        ' nor a file is created.
        Assert.Equal({"Folder does not exist!"}, Save("OK"))
        Assert.Empty(Directory.GetFileSystemEntries(folder))
    End Sub

    <Fact>
    Public Sub AcceptedFolderDialogFillsTheDirectoryBox()
        ' The folder dialog is not a message box, so Answering records its title and presses its
        ' OK button.
        Assert.Equal({"Browse For Folder"}, Answering("OK", AddressOf window.ButtonDirectory.PerformClick))
        Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), window.TextBoxDirectory.Text)
    End Sub

    <Fact>
    Public Sub InvalidFileNameIsRefusedAndResetByFormat()
        ' A name with a space is refused, and the box returns to the default Gear.dxf.
        Assert.Equal({"Invalid File Name my gear.dxf !"}, Answering("OK", Sub() Enter(window, window.TextBoxFileName, "my gear.dxf")))
        Assert.Equal("Gear.dxf", window.TextBoxFileName.Text)
        Assert.Empty(Answering("OK", Sub() Enter(window, window.TextBoxFileName, "Planet_1.dxf")))

        window.RadioButton2.Checked = True
        ' Changing the format resets the name to Gear.svg, dropping the accepted Planet_1.dxf.
        Assert.Equal("Gear.svg", window.TextBoxFileName.Text)
        Assert.Equal({"Invalid File Name a/b.svg !"}, Answering("OK", Sub() Enter(window, window.TextBoxFileName, "a/b.svg")))
        Assert.Equal("Gear.svg", window.TextBoxFileName.Text)
        Assert.Single(Answering("OK", Sub() Enter(window, window.TextBoxFileName, "")))
        Assert.Equal("Gear.svg", window.TextBoxFileName.Text)
    End Sub

End Class
