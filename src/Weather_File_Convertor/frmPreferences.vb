' Edits a per-user text file that holds one web address per line for nine weather-data regions,
' where each region is found only by its line position. Each region's Update button first asks for
' confirmation. On Yes it reads the whole file, splits it on CRLF, replaces that region's one line
' with its text box, and writes every line back with CRLF endings. On any other answer it puts the
' matching public field's address back into the text box. The handlers share only the file path,
' and each click rereads the file, so lines saved by earlier clicks survive later ones in any
' order.
Imports System.IO

Namespace Weather_File_Convertor
Public Class frmPreferences
    ''' <summary>
    ''' Built once per form instance from the per-user application data folder. Every update handler
    ''' reads and recreates this one file, which must already exist because File.OpenText throws
    ''' when it does not.
    ''' </summary>
    Dim strPreferencesFile As String = System.Windows.Forms.Application.UserAppDataPath & "\Preferences.txt"

    ''' <summary>
    ''' The region fields are declared in the same order as the file's lines, from Africa at index 0
    ''' to Europe at index 8. A handler only reads its field, to refill the text box after a No
    ''' answer, and never writes a saved value back to it.
    ''' </summary>
    Public strAfricaWA As String = "http://apps1.eere.energy.gov/buildings/energyplus/cfm/weather_data2.cfm/region=1_africa_wmo_region_1"
    Public strAsiaWA As String = "http://apps1.eere.energy.gov/buildings/energyplus/cfm/weather_data2.cfm/region=2_asia_wmo_region_2"
    Public strSouthAmericaWA As String = "http://apps1.eere.energy.gov/buildings/energyplus/cfm/weather_data2.cfm/region=3_south_america_wmo_region_3"
    Public strUSAWA As String = "http://apps1.eere.energy.gov/buildings/energyplus/cfm/weather_data3.cfm/region=4_north_and_central_america_wmo_region_4/country=1_usa/cname=USA"
    Public strCaliforniaClimateZonesWA As String = "http://apps1.eere.energy.gov/buildings/energyplus/cfm/weather_data3.cfm/region=4_north_and_central_america_wmo_region_4/country=2_california_climate_zones/cname=California%20Climate%20Zones"
    Public strCanadaWA As String = "http://apps1.eere.energy.gov/buildings/energyplus/cfm/weather_data3.cfm/region=4_north_and_central_america_wmo_region_4/country=3_canada/cname=CANADA"
    Public strCentralAmericaWA As String = "http://apps1.eere.energy.gov/buildings/energyplus/cfm/weather_data2.cfm/region=4_north_and_central_america_wmo_region_4"
    Public strSouthwestPacificWA As String = "http://apps1.eere.energy.gov/buildings/energyplus/cfm/weather_data2.cfm/region=5_southwest_pacific_wmo_region_5"
    Public strEuropeWA As String = "http://apps1.eere.energy.gov/buildings/energyplus/cfm/weather_data2.cfm/region=6_europe_wmo_region_6"

    Private Sub frmPreferences_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click
        ' Closing writes nothing, so text not yet confirmed through a region's Update button is
        ' never stored.
        Me.Close()
    End Sub

    Private Sub txtSouthAmericaWA_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSouthAmericaWA.TextChanged

    End Sub

    ''' <summary>
    ''' Saves the Africa text box into line index 0. The eight handlers below repeat these steps
    ''' with only the index and the text box changed, so a change to the file layout must be made in
    ''' all nine.
    ''' </summary>
    Private Sub btnAfricaUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAfricaUpdate.Click
        Dim arrPreferencesTextContents() As String
        Dim strPreferencesTextContents As String

        ' MsgBox returns vbYes only for the Yes button; No or closing the box takes the Else
        ' branch and drops the edit.
        If MsgBox("Are you sure", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, vbNullString) = vbYes Then
            Dim objStreamReader As StreamReader = File.OpenText(strPreferencesFile)

            ' The reader is closed before the delete and recreate below, so no handle to the file
            ' is still open when it is replaced.
            strPreferencesTextContents = objStreamReader.ReadToEnd
            objStreamReader.Close()
            objStreamReader.Dispose()

            ' Lines are split only on CRLF, the line ending that the writers of this file set.
            ' A file saved with bare LF comes back as one element, so the region index below would
            ' not find its line.
            arrPreferencesTextContents = Split(strPreferencesTextContents, vbCrLf)

            ' Index 0 always exists, because Split returns at least one element, even for an empty
            ' file.
            arrPreferencesTextContents(0) = txtAfricaWA.Text

            File.Delete(strPreferencesFile)

            Dim objStreamWriter As StreamWriter = File.CreateText(strPreferencesFile)
            ' Setting CRLF explicitly keeps the separator that Split looks for on the next click,
            ' so later handlers still find each region at its index.
            objStreamWriter.NewLine = vbCrLf
            ' Each written line ends with CRLF, so the stored text ends with a separator and Split
            ' yields one trailing empty element. For example, nine lines give ten elements, and
            ' the loop writes indices 0 to 8, leaving out that empty tail so the file does not
            ' grow by a blank line each save.
            For i As Integer = 0 To arrPreferencesTextContents.Length - 2
                objStreamWriter.WriteLine(arrPreferencesTextContents(i))
            Next

            ' Close flushes the buffered lines to disk; the Dispose that follows adds nothing
            ' further.
            objStreamWriter.Close()
            objStreamWriter.Dispose()
        Else
            ' Restores the field's address, not the last value saved to the file, since a Yes
            ' answer never updates the field.
            txtAfricaWA.Text = strAfricaWA
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the Africa handler, writing the Asia text box into line index 1.
    ''' </summary>
    Private Sub btnAsiaUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAsiaUpdate.Click
        Dim arrPreferencesTextContents() As String
        Dim strPreferencesTextContents As String

        If MsgBox("Are you sure", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, vbNullString) = vbYes Then
            Dim objStreamReader As StreamReader = File.OpenText(strPreferencesFile)

            strPreferencesTextContents = objStreamReader.ReadToEnd
            objStreamReader.Close()
            objStreamReader.Dispose()

            arrPreferencesTextContents = Split(strPreferencesTextContents, vbCrLf)

            ' Needs at least two CRLF-separated parts in the file; with fewer, this throws before
            ' the file is deleted, so the file is left unchanged.
            arrPreferencesTextContents(1) = txtAsiaWA.Text

            File.Delete(strPreferencesFile)

            Dim objStreamWriter As StreamWriter = File.CreateText(strPreferencesFile)
            objStreamWriter.NewLine = vbCrLf
            For i As Integer = 0 To arrPreferencesTextContents.Length - 2
                objStreamWriter.WriteLine(arrPreferencesTextContents(i))
            Next

            objStreamWriter.Close()
            objStreamWriter.Dispose()
        Else
            txtAsiaWA.Text = strAsiaWA
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the Africa handler, writing the South America text box into line index 2.
    ''' </summary>
    Private Sub btnSouthAmericaUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSouthAmericaUpdate.Click
        Dim arrPreferencesTextContents() As String
        Dim strPreferencesTextContents As String

        If MsgBox("Are you sure", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, vbNullString) = vbYes Then
            Dim objStreamReader As StreamReader = File.OpenText(strPreferencesFile)

            strPreferencesTextContents = objStreamReader.ReadToEnd
            objStreamReader.Close()
            objStreamReader.Dispose()

            arrPreferencesTextContents = Split(strPreferencesTextContents, vbCrLf)

            ' A file with fewer than three parts makes this assignment throw, which leaves the
            ' file untouched.
            arrPreferencesTextContents(2) = txtSouthAmericaWA.Text

            File.Delete(strPreferencesFile)

            Dim objStreamWriter As StreamWriter = File.CreateText(strPreferencesFile)
            objStreamWriter.NewLine = vbCrLf
            For i As Integer = 0 To arrPreferencesTextContents.Length - 2
                objStreamWriter.WriteLine(arrPreferencesTextContents(i))
            Next

            objStreamWriter.Close()
            objStreamWriter.Dispose()
        Else
            txtSouthAmericaWA.Text = strSouthAmericaWA
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the Africa handler, writing the USA text box into line index 3.
    ''' </summary>
    Private Sub btnUSAUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUSAUpdate.Click
        Dim arrPreferencesTextContents() As String
        Dim strPreferencesTextContents As String

        If MsgBox("Are you sure", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, vbNullString) = vbYes Then
            Dim objStreamReader As StreamReader = File.OpenText(strPreferencesFile)

            strPreferencesTextContents = objStreamReader.ReadToEnd
            objStreamReader.Close()
            objStreamReader.Dispose()

            arrPreferencesTextContents = Split(strPreferencesTextContents, vbCrLf)

            ' Requires four or more parts; the line order must match the field order, or another
            ' region's address is overwritten.
            arrPreferencesTextContents(3) = txtUSAWA.Text

            File.Delete(strPreferencesFile)

            Dim objStreamWriter As StreamWriter = File.CreateText(strPreferencesFile)
            objStreamWriter.NewLine = vbCrLf
            For i As Integer = 0 To arrPreferencesTextContents.Length - 2
                objStreamWriter.WriteLine(arrPreferencesTextContents(i))
            Next

            objStreamWriter.Close()
            objStreamWriter.Dispose()
        Else
            txtUSAWA.Text = strUSAWA
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the Africa handler, writing the California Climate Zones text box into line
    ''' index 4.
    ''' </summary>
    Private Sub btnCaliforniaClimateZonesUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCaliforniaClimateZonesUpdate.Click
        Dim arrPreferencesTextContents() As String
        Dim strPreferencesTextContents As String

        If MsgBox("Are you sure", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, vbNullString) = vbYes Then
            Dim objStreamReader As StreamReader = File.OpenText(strPreferencesFile)

            strPreferencesTextContents = objStreamReader.ReadToEnd
            objStreamReader.Close()
            objStreamReader.Dispose()

            arrPreferencesTextContents = Split(strPreferencesTextContents, vbCrLf)

            ' Requires at least five parts in the file read above.
            arrPreferencesTextContents(4) = txtCaliforniaClimateZonesWA.Text

            File.Delete(strPreferencesFile)

            Dim objStreamWriter As StreamWriter = File.CreateText(strPreferencesFile)
            objStreamWriter.NewLine = vbCrLf
            For i As Integer = 0 To arrPreferencesTextContents.Length - 2
                objStreamWriter.WriteLine(arrPreferencesTextContents(i))
            Next

            objStreamWriter.Close()
            objStreamWriter.Dispose()
        Else
            txtCaliforniaClimateZonesWA.Text = strCaliforniaClimateZonesWA
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the Africa handler, writing the Canada text box into line index 5.
    ''' </summary>
    Private Sub btnCanadaUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCanadaUpdate.Click
        Dim arrPreferencesTextContents() As String
        Dim strPreferencesTextContents As String

        If MsgBox("Are you sure", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, vbNullString) = vbYes Then
            Dim objStreamReader As StreamReader = File.OpenText(strPreferencesFile)

            strPreferencesTextContents = objStreamReader.ReadToEnd
            objStreamReader.Close()
            objStreamReader.Dispose()

            arrPreferencesTextContents = Split(strPreferencesTextContents, vbCrLf)

            ' Requires at least six parts in the file read above.
            arrPreferencesTextContents(5) = txtCanadaWA.Text

            File.Delete(strPreferencesFile)

            Dim objStreamWriter As StreamWriter = File.CreateText(strPreferencesFile)
            objStreamWriter.NewLine = vbCrLf
            For i As Integer = 0 To arrPreferencesTextContents.Length - 2
                objStreamWriter.WriteLine(arrPreferencesTextContents(i))
            Next

            objStreamWriter.Close()
            objStreamWriter.Dispose()
        Else
            txtCanadaWA.Text = strCanadaWA
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the Africa handler, writing the Central America text box into line index 6.
    ''' </summary>
    Private Sub btnCentralAmericaUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCentralAmericaUpdate.Click
        Dim arrPreferencesTextContents() As String
        Dim strPreferencesTextContents As String

        If MsgBox("Are you sure", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, vbNullString) = vbYes Then
            Dim objStreamReader As StreamReader = File.OpenText(strPreferencesFile)

            strPreferencesTextContents = objStreamReader.ReadToEnd
            objStreamReader.Close()
            objStreamReader.Dispose()

            arrPreferencesTextContents = Split(strPreferencesTextContents, vbCrLf)

            ' Requires at least seven parts in the file read above.
            arrPreferencesTextContents(6) = txtCentralAmericaWA.Text

            File.Delete(strPreferencesFile)

            Dim objStreamWriter As StreamWriter = File.CreateText(strPreferencesFile)
            objStreamWriter.NewLine = vbCrLf
            For i As Integer = 0 To arrPreferencesTextContents.Length - 2
                objStreamWriter.WriteLine(arrPreferencesTextContents(i))
            Next

            objStreamWriter.Close()
            objStreamWriter.Dispose()
        Else
            txtCentralAmericaWA.Text = strCentralAmericaWA
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the Africa handler, writing the Southwest Pacific text box into line index 7.
    ''' </summary>
    Private Sub btnSouthwestPacificUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSouthwestPacificUpdate.Click
        Dim arrPreferencesTextContents() As String
        Dim strPreferencesTextContents As String

        If MsgBox("Are you sure", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, vbNullString) = vbYes Then
            Dim objStreamReader As StreamReader = File.OpenText(strPreferencesFile)

            strPreferencesTextContents = objStreamReader.ReadToEnd
            objStreamReader.Close()
            objStreamReader.Dispose()

            arrPreferencesTextContents = Split(strPreferencesTextContents, vbCrLf)

            ' Requires at least eight parts in the file read above.
            arrPreferencesTextContents(7) = txtSouthwestPacificWA.Text

            File.Delete(strPreferencesFile)

            Dim objStreamWriter As StreamWriter = File.CreateText(strPreferencesFile)
            objStreamWriter.NewLine = vbCrLf
            For i As Integer = 0 To arrPreferencesTextContents.Length - 2
                objStreamWriter.WriteLine(arrPreferencesTextContents(i))
            Next

            objStreamWriter.Close()
            objStreamWriter.Dispose()
        Else
            txtSouthwestPacificWA.Text = strSouthwestPacificWA
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the Africa handler, writing the Europe text box into line index 8, the highest
    ''' index any handler uses.
    ''' </summary>
    Private Sub btnEuropeUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEuropeUpdate.Click
        Dim arrPreferencesTextContents() As String
        Dim strPreferencesTextContents As String

        If MsgBox("Are you sure", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, vbNullString) = vbYes Then
            Dim objStreamReader As StreamReader = File.OpenText(strPreferencesFile)

            strPreferencesTextContents = objStreamReader.ReadToEnd
            objStreamReader.Close()
            objStreamReader.Dispose()

            arrPreferencesTextContents = Split(strPreferencesTextContents, vbCrLf)

            ' The file must hold all nine region lines for this index to exist, so a file with
            ' fewer lines cannot be updated from this button.
            arrPreferencesTextContents(8) = txtEuropeWA.Text

            File.Delete(strPreferencesFile)

            Dim objStreamWriter As StreamWriter = File.CreateText(strPreferencesFile)
            objStreamWriter.NewLine = vbCrLf
            ' If the file holds more than nine lines, those extra lines are written back
            ' unchanged, apart from the last element, which this loop always leaves out.
            For i As Integer = 0 To arrPreferencesTextContents.Length - 2
                objStreamWriter.WriteLine(arrPreferencesTextContents(i))
            Next

            objStreamWriter.Close()
            objStreamWriter.Dispose()
        Else
            ' Refills the Europe box from its field after any answer other than Yes, leaving the
            ' file as it was.
            txtEuropeWA.Text = strEuropeWA
        End If
    End Sub
End Class
End Namespace
