''' <summary>
''' The Help menu's documents stand beside App.exe (copied to the test's folder with it) under the
''' names that its handlers build.
''' </summary>
Public Class HelpMenuTests

    <Theory>
    <InlineData("HTB2 Weather File Software.pdf")>
    <InlineData("weatherdatainformation.pdf")>
    <InlineData("r210_user 205.pdf")>
    Sub EachHelpDocumentStandsBesideTheProgramAsAPdf(ByVal document As String)
        Dim program As String = AppDomain.CurrentDomain.BaseDirectory
        Assert.StartsWith("%PDF-", File.ReadAllText(Path.Combine(program, document)))
    End Sub
End Class
