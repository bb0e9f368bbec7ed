''' <summary>
''' Tools menu jobs: the region addresses in Preferences and the download of weather files from the
''' stand-in site.
''' </summary>
Public Class ToolsMenuTests
    Implements IClassFixture(Of WeatherSite), IDisposable

    ''' <summary>
    ''' This order matches the order of lines in Preferences.txt and of the frmPreferences fields in
    ''' the expected array below.
    ''' </summary>
    Private Shared ReadOnly Regions As String() = {"Africa", "Asia", "SouthAmerica", "USA", "CaliforniaClimateZones", "Canada", "CentralAmerica", "SouthwestPacific", "Europe"}
    ''' <summary>
    ''' The constructor deletes this file, so each test starts with no saved preferences.
    ''' </summary>
    Private ReadOnly prefsFile As String = Path.Combine(Application.UserAppDataPath, "Preferences.txt")
    Private ReadOnly site As WeatherSite
    Private ReadOnly main As New MDIparent
    ''' <summary>
    ''' This list holds the files that tests expect to be downloaded into the program folder.
    ''' Dispose deletes them.
    ''' </summary>
    Private ReadOnly downloaded As New List(Of String)

    ''' <summary>
    ''' The class fixture gives every test in this class one shared server, started before the first
    ''' test.
    ''' </summary>
    Public Sub New(ByVal site As WeatherSite)
        Me.site = site
        File.Delete(prefsFile)
        main.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        main.Dispose()
        downloaded.ForEach(AddressOf File.Delete)
    End Sub

    Private Function OpenPreferences() As frmPreferences
        main.PreferencesToolStripMenuItem.PerformClick()
        ' Each click can add another Preferences child, so the newest one is taken.
        Return main.MdiChildren.OfType(Of frmPreferences)().Last()
    End Function

    ''' <summary>
    ''' Any earlier copy is deleted first, so a file found afterwards must come from this test's
    ''' download.
    ''' </summary>
    Private Function ProgramFile(ByVal name As String) As String
        Dim saved As String = Path.Combine(Application.StartupPath, name)
        File.Delete(saved)
        downloaded.Add(saved)
        Return saved
    End Function

    <Fact>
    Sub PreferencesWritesTheDefaultsAndUpdateRewritesOnlyItsOwnLine()
        Dim preferences As frmPreferences = OpenPreferences()
        Dim expected As String() = {preferences.strAfricaWA, preferences.strAsiaWA, preferences.strSouthAmericaWA, preferences.strUSAWA, preferences.strCaliforniaClimateZonesWA, preferences.strCanadaWA, preferences.strCentralAmericaWA, preferences.strSouthwestPacificWA, preferences.strEuropeWA}
        ' Opening Preferences with no file writes the nine defaults, one per line, each ending in
        ' CRLF.
        Assert.Equal(String.Join(vbCrLf, expected) & vbCrLf, File.ReadAllText(prefsFile))
        Assert.Equal(expected, Array.ConvertAll(Regions, AddressOf main.FindURL))

        preferences.txtAsiaWA.Text = "http://asia.test/"
        ' Update asks a Yes/No question. Yes rewrites only Asia's line, which is why only
        ' expected(1) changes.
        Assert.Equal(0, DialogAnswers.Run(AddressOf preferences.btnAsiaUpdate.PerformClick, "Yes"))
        expected(1) = "http://asia.test/"
        Assert.Equal(expected, Array.ConvertAll(Regions, AddressOf main.FindURL))

        preferences.txtEuropeWA.Text = "http://europe.test/"
        ' No leaves the file untouched and puts the stored address back into the text box.
        Assert.Equal(0, DialogAnswers.Run(AddressOf preferences.btnEuropeUpdate.PerformClick, "No"))
        Assert.Equal(preferences.strEuropeWA, preferences.txtEuropeWA.Text)
        Assert.Equal(String.Join(vbCrLf, expected) & vbCrLf, File.ReadAllText(prefsFile))

        ' A newly opened Preferences reads the file, so it shows the address saved earlier.
        Assert.Equal("http://asia.test/", OpenPreferences().txtAsiaWA.Text)
    End Sub

    <Fact>
    Sub ARegionChosenBeforePreferencesReadsTheDefaultAddress()
        ' With Preferences.txt deleted, FindURL falls back to the default held by frmPreferences.
        Assert.Equal(New frmPreferences().strCanadaWA, main.FindURL("Canada"))
    End Sub

    <Theory>
    <InlineData("../x.epw", "http://site.test/a/x.epw")>
    <InlineData("c.zip", "http://site.test/a/b/c.zip")>
    <InlineData("/top/y.epw", "http://site.test/top/y.epw")>
    <InlineData("./", "http://site.test/")>
    <InlineData("../../../z.epw", "http://site.test/z.epw")>
    Sub MapUrlResolvesAgainstThePageFolder(ByVal relative As String, ByVal expected As String)
        Assert.Equal(expected, main.MapUrl("http://site.test/a/b/page.htm", relative))
    End Sub

    <Fact>
    Sub AfricaListsTheRegionFilesAndTheCountryPageFiles()
        Dim preferences As frmPreferences = OpenPreferences()
        preferences.txtAfricaWA.Text = site.Url & "africa.html"
        Assert.Equal(0, DialogAnswers.Run(AddressOf preferences.btnAfricaUpdate.PerformClick, "Yes"))

        main.AfricaToolStripMenuItem.PerformClick()
        ' The Download item stays disabled while the listing runs. The loop pumps messages for up
        ' to 30 s until it is enabled again.
        Assert.False(main.DownloadToolStripMenuItem.Enabled)
        Dim deadline As Date = Now.AddSeconds(30)
        While Not main.DownloadToolStripMenuItem.Enabled And Now < deadline
            Application.DoEvents()
        End While

        Dim list As frmDownload = main.MdiChildren.OfType(Of frmDownload)().Last()
        Assert.Equal("Done", list.tsslFrmDownload.Text)
        ' The expected entries read "[name]-->address", with the region's own files listed before
        ' those from the country pages.
        Assert.Equal(Array.ConvertAll({"Algiers.epw", "Nairobi.epw", "africa.zip", "Cairo.epw", "Aswan.epw"}, Function(name) "[" & name & "]-->" & site.Url & "files/" & name), list.clbDownloadFiles.Items.Cast(Of String)())
    End Sub

    <Fact>
    Sub DownloadSavesTheCheckedFilesIntoTheProgramFolder()
        Dim list As New frmDownload With {.MdiParent = main}
        list.Show()
        For Each name As String In {"Cairo.epw", "Lima.epw", "africa.zip"}
            ' The second argument sets the checked state, so only Lima is left unchecked.
            list.clbDownloadFiles.Items.Add("[" & name & "]-->" & site.Url & "files/" & name, name <> "Lima.epw")
        Next
        Dim cairo As String = ProgramFile("Cairo.epw"), lima As String = ProgramFile("Lima.epw"), zip As String = ProgramFile("africa.zip")

        Assert.Equal(0, DialogAnswers.Run(AddressOf list.btnDownload.PerformClick, "OK"))

        Assert.Equal(File.ReadAllBytes(Path.Combine(site.Folder, "files", "Cairo.epw")), File.ReadAllBytes(cairo))
        Assert.Equal(File.ReadAllBytes(Path.Combine(site.Folder, "files", "africa.zip")), File.ReadAllBytes(zip))
        Assert.False(File.Exists(lima))
    End Sub

    <Fact>
    Sub AFailedDownloadShowsItsErrorAndTheOthersGoOn()
        Dim downloading As New frmDownloading1
        ' The missing file fails first, so the first "OK" answers its error box and the second
        ' answers the count box.
        downloading.txtFilesToDownload.Items.AddRange({site.Url & "files/missing.epw", site.Url & "files/Quito.epw"})
        Dim quito As String = ProgramFile("Quito.epw")

        Assert.Equal(0, DialogAnswers.Run(AddressOf downloading.Show, "OK", "OK"))

        ' Quito still arrives after the earlier failure.
        Assert.True(File.Exists(quito))
    End Sub
End Class
