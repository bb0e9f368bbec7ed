<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' File menu jobs of the main window, through its own menu items.
''' </summary>
Public Class FileMenuTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets a fresh folder, and Dispose deletes it with its contents, so .met
    ''' files written beside an .epw never carry over between tests.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "wfc-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly main As New MDIparent

    Public Sub New()
        Directory.CreateDirectory(folder)
        main.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        main.Dispose()
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>An epw data line whose fields carry n, so each converted column can be told apart.</summary>
    Private Shared Function EpwHour(ByVal month As Integer, ByVal day As Integer, ByVal hour As Integer, ByVal n As Integer) As String
        ' Most fields end in the digit n, so 10.{3} gives 10.1 when n is 1, and one field holds n
        ' + 2. Each column in the expected .met lines can therefore be traced back to the field it
        ' came from.
        Return String.Format("1999,{0},{1},{2},60,A,10.{3},2.{3},7{3},101000,0,0,300,13{3},14{3},15{3},0,0,0,0,20{3},3.{3},{4},0,20,77777,9,999999999,0,0,0,88,0,0,0", month, day, hour, n, n + 2)
    End Function

    ''' <summary>
    ''' These eight rows come before the hourly lines. None of them shows up in the expected .met
    ''' output.
    ''' </summary>
    Private Shared ReadOnly EpwHeader As String() = {"LOCATION,Test,-,-,test,000000,1.0,2.0,0.0,10.0", "DESIGN CONDITIONS,0", "TYPICAL/EXTREME PERIODS,0", "GROUND TEMPERATURES,0", "HOLIDAYS/DAYLIGHT SAVINGS,No,0,0,0", "COMMENTS 1,", "COMMENTS 2,", "DATA PERIODS,1,1,Data,Sunday, 1/31,2/ 1"}

    ''' <summary>
    ''' An .epw needs two answers, in order: the path for the file dialog, then the box that follows
    ''' conversion. A .met needs only the path.
    ''' </summary>
    Private Function Open(ByVal ParamArray answers() As String) As Integer
        Return DialogAnswers.Run(AddressOf main.OpenToolStripMenuItem.PerformClick, answers)
    End Function

    Private Function ActiveText() As RichTextBox
        Return CType(main.ActiveMdiChild.ActiveControl, RichTextBox)
    End Function

    <Fact>
    Sub OpenEpwShowsItAndWritesTheConvertedMetBesideIt()
        Dim epw As String = Path.Combine(folder, "city.epw")
        File.WriteAllLines(epw, EpwHeader.Concat({EpwHour(1, 31, 23, 1), EpwHour(1, 31, 24, 2), EpwHour(2, 1, 1, 3), EpwHour(2, 1, 2, 4)}))

        Assert.Equal(0, Open(epw, "OK"))

        ' The four hours run from month 1 day 31 into month 2 day 1, which matches the DATA
        ' PERIODS row. The fourth column is empty in every line.
        Assert.Equal({"2231-1,10.1,2.1,,71,3.1,201,131,151,141,0.3",
                      "2331-1,10.2,2.2,,72,3.2,202,132,152,142,0.4",
                      "010,10.3,2.3,,73,3.3,203,133,153,143,0.5",
                      "110,10.4,2.4,,74,3.4,204,134,154,144,0.6"}, File.ReadAllLines(Path.Combine(folder, "city.met")))
        ' There are two children: the epw first, then the met, each titled with its full path.
        Assert.Equal({epw, Path.Combine(folder, "city.met")}, Array.ConvertAll(main.MdiChildren, Function(f) f.Text))
        ' The epw child shows the file's text unchanged in its first control.
        Assert.Equal(File.ReadAllText(epw), main.MdiChildren(0).Controls(0).Text)
    End Sub

    <Fact>
    Sub ConversionTakesAnUppercaseEndingAndStopsAtABlankLine()
        Dim epw As String = Path.Combine(folder, "CITY.EPW")
        ' The blank line ends the conversion, so only the first hour reaches CITY.met. The base
        ' name keeps its case, but the new ending is lowercase.
        File.WriteAllLines(epw, EpwHeader.Concat({EpwHour(2, 1, 1, 1), "", EpwHour(2, 1, 2, 2)}))

        Assert.Equal(0, Open(epw, "OK"))

        Assert.Equal({"010,10.1,2.1,,71,3.1,201,131,151,141,0.3"}, File.ReadAllLines(Path.Combine(folder, "CITY.met")))
    End Sub

    <Fact>
    Sub AnEpwThatCannotBeConvertedIsShownWithoutAMetWindow()
        Dim epw As String = Path.Combine(folder, "short.epw")
        ' This data line has only seven fields. The OK box still appears, but no met child opens.
        File.WriteAllLines(epw, EpwHeader.Concat({"1999,2,1,1,60,A,10.1"}))

        Assert.Equal(0, Open(epw, "OK"))

        Assert.Equal({epw}, Array.ConvertAll(main.MdiChildren, Function(f) f.Text))
    End Sub

    <Fact>
    Sub OpenMetShowsItsTextInAChildWindow()
        Dim met As String = Path.Combine(folder, "site.met")
        File.WriteAllText(met, "010,1,2,,3,4,5,6,7,8,0.9" & vbLf)

        ' A .met opens without any box after the file dialog.
        Assert.Equal(0, Open(met))

        Assert.Equal(met, main.ActiveMdiChild.Text)
        Assert.Equal("010,1,2,,3,4,5,6,7,8,0.9" & vbLf, ActiveText().Text)
        ' Focus on the text is what ActiveText and the Save test rely on.
        Assert.True(ActiveText().ContainsFocus)
    End Sub

    <Fact>
    Sub SaveSaveAsAndCloseWorkOnTheActiveChild()
        Dim met As String = Path.Combine(folder, "site.met")
        File.WriteAllText(met, "old")
        Open(met)
        ActiveText().Text = "new text"

        main.SaveToolStripMenuItem.PerformClick()
        Assert.Equal("new text", File.ReadAllText(met))

        Dim copy As String = Path.Combine(folder, "copy.met")
        Assert.Equal(0, DialogAnswers.Run(AddressOf main.SaveAsToolStripMenuItem.PerformClick, copy))
        Assert.Equal("new text", File.ReadAllText(copy))

        main.CloseToolStripMenuItem.PerformClick()
        ' Closing takes effect only once messages are pumped, so DoEvents runs before the child
        ' list is checked.
        Application.DoEvents()
        Assert.Empty(main.MdiChildren)
    End Sub
End Class
