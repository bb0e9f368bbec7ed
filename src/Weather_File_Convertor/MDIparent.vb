' Loads EnergyPlus (.epw) and meteorological (.met) weather files as text into MDI child windows
' and converts .epw rows into .met rows. The conversion runs in one of two ways: on the UI thread
' right after an .epw is opened, writing a .met beside it, or on a BackgroundWorker that writes
' temp1.met and opens it when done. The toolbar and menu edit commands, the grid view and the
' converter all act on ActiveMdiChild and its ActiveControl. The region menu items read a start
' address from a preferences file, then crawl that site on a background thread and list the .epw
' and .zip links they find in a download form. Done restores that form when the crawl ends.
Imports System.IO
Imports System.Net
Imports System.Threading
Namespace Weather_File_Convertor
''' <summary>
''' Each text window this class creates is a plain Form holding one RichTextBox docked to fill it,
''' so ActiveControl is expected to be that box.
''' </summary>
Public Class MDIparent


    ''' <summary>
    ''' Each region handler replaces this form, so ExtractLinks and Done always work on the download
    ''' form opened most recently.
    ''' </summary>
    Dim downloadForm As frmDownload = New frmDownload
    ''' <summary>
    ''' Both FindURL and PreferencesToolStripMenuItem_Click use this per-user file, which holds one
    ''' start address per line in a fixed region order.
    ''' </summary>
    Dim strPreferencesFile As String = System.Windows.Forms.Application.UserAppDataPath + "\" + "Preferences.txt"
    ''' <summary>
    ''' Has the same signature as AddLinksToCheckBox, so ExtractLinks can pass it to Control.Invoke
    ''' along with the three arguments as an object array.
    ''' </summary>
    Public Delegate Sub AddLinksToCheckBoxDelegate(ByVal aThreadName As String, _
        ByVal CBL As System.Windows.Forms.CheckedListBox, _
        ByVal line As String)
    ''' <summary>
    ''' Lets SetLabelText_ThreadSafe wrap itself when it needs Invoke to re-call it on the UI
    ''' thread.
    ''' </summary>
    Public Delegate Sub SetLabelText_Delegate(ByVal Label As System.Windows.Forms.ToolStripStatusLabel, ByVal text As String)
    ''' <summary>
    ''' Appends one entry to the given list. ExtractLinks calls this through
    ''' clbDownloadFiles.Invoke, so the add runs on the thread that owns the list.
    ''' </summary>
    Public Sub AddLinksToCheckBox(ByVal aThreadName As String, _
        ByVal CBL As System.Windows.Forms.CheckedListBox, _
        ByVal line As String)


        CBL.Items.Add(line)


    End Sub
    ''' <summary>
    ''' Matches ExtractLinks. ExtractLinksClass stores one of these and calls it on the crawl
    ''' thread, and the returned string becomes the status that Done displays.
    ''' </summary>
    Public Delegate Function StartExtractLinksDelegate(ByVal URL As String) As String
    ''' <summary>
    ''' Only ever incremented, once per crawl started, so every crawl thread gets a different name
    ''' such as "Thread 3".
    ''' </summary>
    Dim threadCount As Integer
    ''' <summary>
    ''' DoWork sets this and RunWorkerCompleted reads it. It stays Nothing until the first
    ''' background conversion has run.
    ''' </summary>
    Dim tempMetFile As String
    ' The pages that ExtractLinks has fetched in this crawl; Done empties it.
    Dim crawledPages As New List(Of String)

    ''' <summary>
    ''' Carries the crawl thread's name and the string returned by the extract delegate from
    ''' ExtractLinksClass.StartExtracting to Done.
    ''' </summary>
    Private Class DoneExtractLinksArgs
        Inherits EventArgs
        Private m_threadName As String
        Private m_status As String
        Public Sub New(ByVal threadName As String, ByVal Status As String)

            m_threadName = threadName
            m_status = Status
        End Sub


        Public ReadOnly Property threadname() As String
            Get
                Return m_threadName
            End Get
        End Property


        ''' <summary>
        ''' Returns the status string that was passed to the constructor, which is the value
        ''' ExtractLinks returned, not a count.
        ''' </summary>
        Public ReadOnly Property Total() As String
            Get
                Return m_status
            End Get
        End Property

    End Class
    ''' <summary>
    ''' Handles DoneExtracting. It shows the returned status in the download form's status bar,
    ''' restores its cursor, forgets the crawled pages and re-enables the Download menu.
    ''' DoneExtracting is raised on the worker thread, so it re-calls itself on the UI thread.
    ''' </summary>
    Private Sub Done(ByVal sender As Object, ByVal e As MDIparent.DoneExtractLinksArgs)

        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(Sub() Done(sender, e)))
            Return
        End If
        downloadForm.tsslFrmDownload.Text = e.Total
        downloadForm.Cursor = Cursors.Default
        crawledPages.Clear()
        DownloadToolStripMenuItem.Enabled = True

    End Sub

    ''' <summary>
    ''' Sets a status label's text from any thread. Off the UI thread it calls itself again through
    ''' Invoke, which waits until the text has been set.
    ''' </summary>
    Private Sub SetLabelText_ThreadSafe(ByVal Label As System.Windows.Forms.ToolStripStatusLabel, ByVal text As String)
        If Me.InvokeRequired Then
            Dim d As New SetLabelText_Delegate(AddressOf SetLabelText_ThreadSafe)
            Me.Invoke(d, New Object() {Label, text})
        Else
            Label.Text = text
        End If
    End Sub

    ''' <summary>
    ''' Opens a file chosen in the dialog, shows its text in a new child window and, for .epw input,
    ''' converts it straight away.
    ''' </summary>
    Private Sub OpenToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripButton.Click

        ' FilterIndex 1 selects the first filter pair, so the dialog starts by showing .epw files.
        With ofdWC
            .Title = "Select a file"
            .RestoreDirectory = True
            .Filter = "EnergyPlus (*.epw)|*.epw|Meteorological(*.met)|*.met"
            .FilterIndex = 1
        End With

        ' Any exception from the dialog, the read, or Convert_EPW below ends up in the single
        ' message "Didn't Open" without its details.
        Try
            If ofdWC.ShowDialog = Windows.Forms.DialogResult.OK Then

                Dim FileNameAndPaths As String
                Dim txt As New System.Windows.Forms.RichTextBox

                With txt

                    .Multiline = True
                    .ScrollBars = RichTextBoxScrollBars.Both

                    .Dock = System.Windows.Forms.DockStyle.Fill
                End With
                Dim frm As New System.Windows.Forms.Form
                frm.Controls.Add(txt)
                FileNameAndPaths = ofdWC.FileName

                ' Reads the whole file into memory as one string before it is placed in the box.
                Dim inputReader As StreamReader = New StreamReader(FileNameAndPaths)
                Dim inputString As String
                inputString = inputReader.ReadToEnd()

                txt.Text = inputString
                inputReader.Close()
                inputReader.Dispose()

                ' The title holds the full path. Save writes to this title as a path, the Grid and
                ' Convert buttons choose the format from its extension, and Convert reads its input
                ' from it.
                frm.Text = FileNameAndPaths
                frm.MdiParent = Me
                frm.Show()



                ' The extension is lowercased, so ".EPW" also triggers Convert_EPW, which writes a
                ' .met with the same base name and opens it in a second window.
                If Path.GetExtension(FileNameAndPaths).ToLower() = ".epw" Then
                    Convert_EPW(FileNameAndPaths)
                End If

            End If

        Catch
            MsgBox("Didn't Open")


        End Try
    End Sub

    ''' <summary>
    ''' Writes the active child's text box back to the path held in the window title, as plain text
    ''' and without a dialog.
    ''' </summary>
    Private Sub SaveToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click

        Dim frm As Form
        frm = Me.ActiveMdiChild
        If frm Is Nothing Then
            Exit Sub
        End If
        Try
            Dim filename As String
            filename = frm.Text

            Dim RTB As RichTextBox
            ' With late binding, assigning ActiveControl to a RichTextBox variable throws when the
            ' active control is some other type, and that lands in the Catch. A child with no
            ' focused control gives Nothing and ends the method quietly.
            RTB = frm.ActiveControl
            If RTB Is Nothing Then
                Exit Sub
            Else
                RTB.SaveFile(filename, RichTextBoxStreamType.PlainText)
            End If


        Catch
            MessageBox.Show("No RichTextBox selected ")
            Exit Sub


        End Try


    End Sub

    ''' <summary>
    ''' Cuts the selection of the active child's text box. It tries the control as a RichTextBox
    ''' first and, if that cast throws, tries it as a TextBox.
    ''' </summary>
    Private Sub CutToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutToolStripButton.Click

        Dim frm As Form
        frm = Me.ActiveMdiChild
        If frm Is Nothing Then
            Exit Sub
        End If
        Try

            Dim RTB As RichTextBox
            RTB = frm.ActiveControl
            If RTB Is Nothing Then
                Exit Sub
            Else
                ' Copies only the selected text to the clipboard. Setting SelectedText to "" then
                ' removes it from the box, which completes the cut.
                Clipboard.SetDataObject(RTB.SelectedText)
                RTB.SelectedText = ""
            End If

        Catch
            ' Reached when the RichTextBox cast or the clipboard call throws. The same steps are
            ' repeated for a TextBox, and the message is shown only if that fails as well.
            Try
                Dim TXT As TextBox
                TXT = frm.ActiveControl


                If TXT Is Nothing Then
                    Exit Sub

                Else
                    Clipboard.SetDataObject(TXT.SelectedText)
                    TXT.SelectedText = ""
                End If
            Catch
                MessageBox.Show("No RichTextBox selected ")
            End Try
        End Try


    End Sub

    ''' <summary>
    ''' Copies the selection without changing the text, using the same RichTextBox-then-TextBox
    ''' fallback as Cut.
    ''' </summary>
    Private Sub CopyToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripButton.Click



        Dim frm As Form
        frm = Me.ActiveMdiChild

        If frm Is Nothing Then
            Exit Sub
        End If

        Try
            Dim RTB As RichTextBox
            RTB = frm.ActiveControl

            If RTB Is Nothing Then
                Exit Sub
            Else
                Clipboard.SetDataObject(RTB.SelectedText)
            End If
        Catch

            Try
                Dim txt As TextBox
                txt = frm.ActiveControl
                If txt Is Nothing Then
                    Exit Sub
                Else
                    Clipboard.SetDataObject(txt.SelectedText)
                End If
            Catch
                MessageBox.Show("No selected RichTextBox")
            End Try
        End Try


    End Sub

    ''' <summary>
    ''' Pastes clipboard text over the current selection, or at the caret when nothing is selected.
    ''' </summary>
    Private Sub PasteToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripButton.Click

        Dim frm As Form
        frm = Me.ActiveMdiChild
        If frm Is Nothing Then
            Exit Sub
        End If

        Try
            Dim RTB As RichTextBox
            RTB = frm.ActiveControl
            If RTB Is Nothing Then
                Exit Sub
            Else

                Dim Data As IDataObject
                Data = Clipboard.GetDataObject()
                ' Only text is pasted. If the clipboard holds no text format, the box is left
                ' unchanged.
                If Data.GetDataPresent(DataFormats.Text) Then
                    RTB.SelectedText = Data.GetData(DataFormats.Text).ToString
                End If
            End If
        Catch
            Try
                Dim txt As TextBox
                txt = frm.ActiveControl
                If txt Is Nothing Then
                    Exit Sub

                Else
                    Dim Data As IDataObject
                    Data = Clipboard.GetDataObject()
                    If Data.GetDataPresent(DataFormats.Text) Then
                        txt.SelectedText = Data.GetData(DataFormats.Text).ToString
                    End If

                End If
            Catch
                MessageBox.Show("NO RichTextBox selected")
            End Try
        End Try


    End Sub


    ''' <summary>
    ''' Closes the active child without saving. Edits not saved with Save or Save As are lost.
    ''' </summary>
    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click

        Dim frm As Form
        frm = Me.ActiveMdiChild
        If frm Is Nothing Then
            Exit Sub
        End If
        frm.Close()


    End Sub

    ''' <summary>
    ''' The End statement stops the program at once without calling Dispose or Finalize, so any
    ''' conversion or crawl that is running is abandoned.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click

        End

    End Sub

    ''' <summary>
    ''' Forwards to the toolbar button so the menu item and the button share one handler.
    ''' </summary>
    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        OpenToolStripButton.PerformClick()
    End Sub

    ''' <summary>
    ''' Saves the active child's text to a new .met path chosen in a dialog.
    ''' </summary>
    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click

        Dim filename As String = ""

        With sfdWC
            .InitialDirectory = Application.StartupPath()
            ' The dialog appends this default extension when the user types a name without one.
            .DefaultExt = "*.met"
            .Filter = "Meteorological(*.met)|*.met"
            .FilterIndex = 1
            .RestoreDirectory = True
        End With

        If sfdWC.ShowDialog = Windows.Forms.DialogResult.OK Then

            filename = sfdWC.FileName
        End If
        ' A cancelled dialog leaves filename as "", so nothing is written.
        If filename = "" Then
            Exit Sub
        End If

        Dim frm As Form
        frm = Me.ActiveMdiChild

        If frm Is Nothing Then
            Exit Sub
        End If
        Try
            Dim RTB As RichTextBox
            RTB = frm.ActiveControl
            If RTB Is Nothing Then
                Exit Sub
            Else
                ' The window title is not changed, so a later Save still writes to the path the
                ' window was opened from.
                RTB.SaveFile(filename, RichTextBoxStreamType.PlainText)

            End If
        Catch
            MessageBox.Show("No RichTextBox selected ")
        End Try


    End Sub

    ''' <summary>
    ''' The Cut, Copy and Paste menu items each forward to their toolbar button, so every edit
    ''' action has a single implementation.
    ''' </summary>
    Private Sub CutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutToolStripMenuItem.Click

        CutToolStripButton.PerformClick()

    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        CopyToolStripButton.PerformClick()

    End Sub
    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click

        PasteToolStripButton.PerformClick()
    End Sub

    ''' <summary>
    ''' Selects all text in the active child's box, with the same RichTextBox-then-TextBox fallback
    ''' as Cut.
    ''' </summary>
    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click

        Dim frm As Form
        frm = Me.ActiveMdiChild
        If frm Is Nothing Then
            Exit Sub
        End If
        Try
            Dim RTB As RichTextBox
            RTB = frm.ActiveControl
            If RTB Is Nothing Then
                Exit Sub
            Else
                RTB.SelectAll()
            End If
        Catch
            Try
                Dim txt As TextBox
                txt = frm.ActiveControl
                If txt Is Nothing Then
                    Exit Sub
                Else
                    txt.SelectAll()
                End If
            Catch
                MessageBox.Show("No RichTextBox selected ")
            End Try
        End Try

    End Sub

    ''' <summary>
    ''' Undoes the last edit in the active child's box, falling back to a TextBox if the RichTextBox
    ''' cast fails.
    ''' </summary>
    Private Sub UndoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoToolStripMenuItem.Click

        Dim frm As Form
        frm = Me.ActiveMdiChild
        If frm Is Nothing Then
            Exit Sub
        End If
        Try
            Dim RTB As RichTextBox
            RTB = frm.ActiveControl
            If RTB Is Nothing Then
                Exit Sub
            Else
                RTB.Undo()
            End If
        Catch
            Try
                Dim txt As TextBox
                txt = frm.ActiveControl
                If txt Is Nothing Then
                    Exit Sub
                Else
                    txt.Undo()
                End If
            Catch
                MessageBox.Show("No RichTextBox selected ")
            End Try
        End Try

    End Sub

    ''' <summary>
    ''' Redo is only tried on a RichTextBox. Any other active control goes straight to the message.
    ''' </summary>
    Private Sub RedoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RedoToolStripMenuItem.Click

        Dim frm As Form
        frm = Me.ActiveMdiChild
        If frm Is Nothing Then
            Exit Sub
        End If
        Try
            Dim RTB As RichTextBox
            RTB = frm.ActiveControl
            If RTB Is Nothing Then
                Exit Sub
            Else
                RTB.Redo()

            End If
        Catch
            MessageBox.Show("No RichTextBox selected ")
        End Try
    End Sub

    ''' <summary>
    ''' Forwards to the Save toolbar button.
    ''' </summary>
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        SaveToolStripButton.PerformClick()

    End Sub

    ''' <summary>
    ''' Builds a DataTable from the active child's text, one row per line and one string column per
    ''' comma-separated field, and shows it in a DataGridView in a new maximized child window.
    ''' </summary>
    Private Sub GridToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridToolStripButton1.Click
        Dim frm As Form
        frm = Me.ActiveMdiChild
        If frm Is Nothing Then
            Exit Sub
        End If
        Dim dg As New DataGridView

        Dim bs As New BindingSource
        Dim ds As New DataSet("datasetWC")
        Dim HasTimeColumn As Boolean
        Dim dt As New DataTable("tableWC")
        Dim iStart As Integer
        Dim dcTime, dcAirTemp, dcDewPoint, dcGroundTemp, dcRH, dcWindSpeed, dcWindDire As DataColumn
        Dim dcTotalSolar, dcDiffuseSolar, dcDirectNormal, dcCloudCover As DataColumn
        Dim dcmonth, dcYear, dcDay, dchour As DataColumn
        Dim dcmin As DataColumn
        Dim dcDataFlag As DataColumn
        Dim dcDryBulb, dcEpwDewPoint, dcEpwRH, dcEpwWindDir, dcEpwWindSpeed As DataColumn
        Dim dcPresentWeatherObs As DataColumn
        Dim dcPresentWeatherCode As DataColumn
        Dim dcPrecipWater As DataColumn
        Dim dcAerosolOD As DataColumn
        Dim dcSnowDepth As DataColumn
        Dim dcDaysSinceSnowfall As DataColumn
        Dim dcAtmosPress As DataColumn
        Dim dcExtraHorRadiation As DataColumn
        Dim dcExtraDirNormal As DataColumn
        Dim dcHorizIR As DataColumn
        Dim dcGlobHorizRad As DataColumn
        Dim dcDirectNormRad As DataColumn
        Dim dcDiffuseHorizRad As DataColumn
        Dim dcGlobhorizIll As DataColumn
        Dim dcDirectNormIll As DataColumn
        Dim dcDiffuseHorizIll As DataColumn
        Dim dczenithlum As DataColumn
        Dim DCtotalSkyCover As DataColumn
        Dim dcOpaqueSkyCover As DataColumn
        Dim dcVisibility As DataColumn
        Dim dcCeilHeight As DataColumn

        ' This comparison is case-sensitive, unlike the lowercased check in the Open handler, so
        ' only a title ending exactly in ".met" or ".epw" gets columns.
        If Path.GetExtension(frm.Text) = ".met" Then

            iStart = 0
            HasTimeColumn = True
            dcTime = New DataColumn("htbTimeCOde", GetType(String))
            dcAirTemp = New DataColumn("htbAirTemp", GetType(String))
            dcDewPoint = New DataColumn("htbDewPoint", GetType(String))
            dcGroundTemp = New DataColumn("htbGroundTemp", GetType(String))
            dcRH = New DataColumn("htbRH", GetType(String))
            dcWindSpeed = New DataColumn("htbWindSpeed", GetType(String))
            dcWindDire = New DataColumn("htbWindDire", GetType(String))
            dcTotalSolar = New DataColumn("htbTotalSolar", GetType(String))
            dcDiffuseSolar = New DataColumn("htbDiffuseSolar", GetType(String))
            dcDirectNormal = New DataColumn("htbDirectNormal", GetType(String))
            dcCloudCover = New DataColumn("htbCloudCover", GetType(String))

            With dt.Columns
                .Add(dcTime)
                .Add(dcAirTemp)
                .Add(dcDewPoint)
                .Add(dcGroundTemp)
                .Add(dcRH)
                .Add(dcWindSpeed)
                .Add(dcWindDire)
                .Add(dcTotalSolar)
                .Add(dcDiffuseSolar)
                .Add(dcDirectNormal)
                .Add(dcCloudCover)
            End With

        ElseIf Path.GetExtension(frm.Text) = ".epw" Then


            iStart = 8
            HasTimeColumn = False
            dcYear = New DataColumn("epwYear", GetType(String))
            dcmonth = New DataColumn("epwMonth", GetType(String))
            dcDay = New DataColumn("epwDay", GetType(String))
            dchour = New DataColumn("epwHour", GetType(String))
            dcmin = New DataColumn("epwMin", GetType(String))
            dcDataFlag = New DataColumn("epwDataFlag", GetType(String))
            dcDryBulb = New DataColumn("epwDryBulb", GetType(String))
            dcEpwDewPoint = New DataColumn("epwDewPoint", GetType(String))
            dcEpwRH = New DataColumn("epwRH", GetType(String))
            dcAtmosPress = New DataColumn("epwAtmosPress", GetType(String))
            dcExtraHorRadiation = New DataColumn("epwExtraHorizonRad", GetType(String))
            dcExtraDirNormal = New DataColumn("epwExtraDirectNorm", GetType(String))
            dcHorizIR = New DataColumn("epwHorizIr", GetType(String))
            dcGlobHorizRad = New DataColumn("epwGlobalHorizRad", GetType(String))
            dcDirectNormRad = New DataColumn("epwDirectNormRad", GetType(String))
            dcDiffuseHorizRad = New DataColumn("epwDiffuseHorizRad", GetType(String))
            dcGlobhorizIll = New DataColumn("epwGlobalHoriIll", GetType(String))
            dcDirectNormIll = New DataColumn("epwDirectNormIll", GetType(String))
            dcDiffuseHorizIll = New DataColumn("epwDiffuseHorizIll", GetType(String))
            dczenithlum = New DataColumn("epwZenithLum", GetType(String))
            dcEpwWindDir = New DataColumn("epwWindDir", GetType(String))
            dcEpwWindSpeed = New DataColumn("epwWindSpeed", GetType(String))
            DCtotalSkyCover = New DataColumn("epwTotalSkyCover", GetType(String))
            dcOpaqueSkyCover = New DataColumn("epwOpaqueSkyCover", GetType(String))
            dcVisibility = New DataColumn("epwVisibility", GetType(String))
            dcCeilHeight = New DataColumn("epwCeilingHeight", GetType(String))
            dcPresentWeatherObs = New DataColumn("epwPresentWeatherObs", GetType(String))
            dcPresentWeatherCode = New DataColumn("epwPresentWeatherCode", GetType(String))
            dcPrecipWater = New DataColumn("epwPrecipWater", GetType(String))
            dcAerosolOD = New DataColumn("epwAerosolOpticalDepth", GetType(String))
            dcSnowDepth = New DataColumn("epwSnowDepth", GetType(String))
            dcDaysSinceSnowfall = New DataColumn("epwDaysSinceSnowfall", GetType(String))

            ' Column k receives field k of each data line, so the column order must follow the
            ' field order of the .epw line. Convert_EPW and DoWork read fields by these same
            ' positions.
            With dt.Columns
                dt.Columns.Add(dcYear)
                dt.Columns.Add(dcmonth)
                dt.Columns.Add(dcDay)
                dt.Columns.Add(dchour)
                dt.Columns.Add(dcmin)
                dt.Columns.Add(dcDataFlag)
                dt.Columns.Add(dcDryBulb)
                dt.Columns.Add(dcEpwDewPoint)
                dt.Columns.Add(dcEpwRH)
                dt.Columns.Add(dcAtmosPress)
                dt.Columns.Add(dcExtraHorRadiation)
                dt.Columns.Add(dcExtraDirNormal)
                dt.Columns.Add(dcHorizIR)
                dt.Columns.Add(dcGlobHorizRad)
                dt.Columns.Add(dcDirectNormRad)
                dt.Columns.Add(dcDiffuseHorizRad)
                dt.Columns.Add(dcGlobhorizIll)
                dt.Columns.Add(dcDirectNormIll)
                dt.Columns.Add(dcDiffuseHorizIll)
                dt.Columns.Add(dczenithlum)
                dt.Columns.Add(dcEpwWindDir)
                dt.Columns.Add(dcEpwWindSpeed)
                dt.Columns.Add(DCtotalSkyCover)
                dt.Columns.Add(dcOpaqueSkyCover)
                dt.Columns.Add(dcVisibility)
                dt.Columns.Add(dcCeilHeight)
                dt.Columns.Add(dcPresentWeatherObs)
                dt.Columns.Add(dcPresentWeatherCode)
                dt.Columns.Add(dcPrecipWater)
                dt.Columns.Add(dcAerosolOD)
                dt.Columns.Add(dcSnowDepth)
                dt.Columns.Add(dcDaysSinceSnowfall)

            End With

        End If

        ' The BindingSource sits between the table and the grid. The rows added below appear in
        ' the grid through this binding.
        ds.Tables.Add(dt)
        bs.DataSource = dt
        dg.DataSource = bs

        Dim rtbLines As Integer
        Dim rtb As RichTextBox
        If frm Is Nothing Then


        Else
            ' Assumes the active control is the RichTextBox. Any other control type makes this
            ' assignment throw, and this method has no Catch.
            rtb = frm.ActiveControl


            ' The count shown is the number of lines minus 8, the header size of an .epw file. Str
            ' places a leading space before a positive number.
            MsgBox("Converting " & Str(rtb.Lines.Length - 8) & "lines of data")

            Dim lineString As String
            Dim lineArray() As String
            rtbLines = rtb.Lines.Length
            If HasTimeColumn = False Then

                ' An empty line splits into one field, so the inner loop's upper bound is -3, it
                ' copies nothing, and an empty row is still added.
                For i = iStart To rtbLines - 1
                    lineString = rtb.Lines(i)

                    lineArray = Split(lineString, ",", , CompareMethod.Binary)
                    dt.Rows.Add(dt.NewRow)
                    ' Copies fields 0 through Length-4, that is, all but the last three. A line of
                    ' 35 fields fills exactly the 32 columns.
                    For j = 0 To lineArray.Length - 4
                        ' The row index is shifted back by iStart because the table has no rows
                        ' for the 8 skipped header lines.
                        dt.Rows(i - iStart)(j) = lineArray(j)
                    Next
                Next i


            ElseIf HasTimeColumn = True Then
                ' Every line is loaded, with none skipped, and each needs at most 11 fields to fit
                ' the 11 .met columns.
                For i = iStart To rtbLines - 1

                    lineString = rtb.Lines(i)

                    lineArray = Split(lineString, ",", , CompareMethod.Binary)

                    dt.Rows.Add(dt.NewRow)
                    For j = 0 To lineArray.Length - 1
                        dt.Rows(i)(j) = lineArray(j)
                    Next

                Next i

            End If
            ' The grid goes into its own child window, so the text window it was built from stays
            ' open.
            Dim frm2 As New Form
            frm2.Controls.Add(dg)
            frm2.WindowState = FormWindowState.Maximized

            frm2.Show()
            frm2.MdiParent = Me
            dg.Show()
            ' The grid is sized once to the window's size when it is shown.
            dg.Size = frm2.Size
            dg.ScrollBars = ScrollBars.Both

        End If

    End Sub



    ''' <summary>
    ''' Starts the background conversion of the active .epw window. Any other extension is refused
    ''' with a message.
    ''' </summary>
    Private Sub ConvertToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConvertToolStripButton2.Click
        Dim frm As Form
        frm = Me.ActiveMdiChild
        If frm Is Nothing Then
            Exit Sub
        End If

        If Path.GetExtension(frm.Text) = ".epw" Then
            ' RunWorkerAsync throws if the worker is already busy. Disabling the button until
            ' RunWorkerCompleted sets it back prevents a second start.
            My_BgWorker.RunWorkerAsync()
            ConvertToolStripButton2.Enabled = False

        Else : MsgBox("You can not convert .met files")
        End If
    End Sub

    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Clicking this item does nothing itself. Each region handler clears its Enabled flag, and
    ''' Done sets it again when the crawl finishes.
    ''' </summary>
    Private Sub DownloadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadToolStripMenuItem.Click

    End Sub
    Private Sub DownloadToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Starts a crawl from the Africa address in the preferences file. The other region handlers
    ''' repeat these steps with a different FindURL key.
    ''' </summary>
    Private Sub AfricaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AfricaToolStripMenuItem.Click

        ' Stays disabled until Done runs at the end of the crawl.
        DownloadToolStripMenuItem.Enabled = False


        ' A fresh download form for each crawl, so the link list starts empty. The field now
        ' points at this form for ExtractLinks and Done.
        downloadForm = New frmDownload
        downloadForm.MdiParent = Me
        ' The wait cursor stays until Done sets it back to the default.
        downloadForm.Cursor = Cursors.WaitCursor

        Dim URL As String = FindURL("Africa")
        Try

        Catch ex As Exception

        End Try

        ' The holder object carries the start address and the method to run onto the new thread,
        ' because ThreadStart accepts no arguments.
        Dim ext As ExtractLinksClass = New ExtractLinksClass()
        ext.URL = URL
        ext.StartDelegate = AddressOf ExtractLinks
        ' StartExtracting runs on this thread, calls ExtractLinks there and then raises
        ' DoneExtracting on the same thread.
        Dim extractThread As New Thread(AddressOf ext.StartExtracting)
        ' Shared with every other region handler, so each crawl thread gets the next number in its
        ' name.
        threadCount += 1
        extractThread.Name = "Thread " & threadCount.ToString
        ' A background thread does not keep the process alive, so closing the program does not
        ' wait for a crawl to finish.
        extractThread.IsBackground = True

        ' The handler is attached before Start so the event cannot be raised before anyone is
        ' listening.
        AddHandler ext.DoneExtracting, AddressOf Done

        ' Showing the form first creates the handles of its controls. ExtractLinks needs
        ' clbDownloadFiles.InvokeRequired to be true on the crawl thread so that it marshals its
        ' adds.
        downloadForm.Show()
        extractThread.Start()
    End Sub


    ''' <summary>
    ''' Same steps as the Africa handler, using the Europe line (index 8) from FindURL.
    ''' </summary>
    Private Sub EuropeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EuropeToolStripMenuItem.Click

        DownloadToolStripMenuItem.Enabled = False


        downloadForm = New frmDownload
        downloadForm.MdiParent = Me
        downloadForm.Cursor = Cursors.WaitCursor

        Dim URL As String = FindURL("Europe")
        Try
        Catch ex As Exception
        End Try

        Dim ext As ExtractLinksClass = New ExtractLinksClass()
        ext.URL = URL
        ext.StartDelegate = AddressOf ExtractLinks
        Dim extractThread As New Thread(AddressOf ext.StartExtracting)
        threadCount += 1
        extractThread.Name = "Thread " & threadCount.ToString
        extractThread.IsBackground = True

        AddHandler ext.DoneExtracting, AddressOf Done

        downloadForm.Show()
        extractThread.Start()

    End Sub

    ''' <summary>
    ''' Same steps as the Africa handler, using the SouthAmerica line (index 2).
    ''' </summary>
    Private Sub SouthAmericaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SouthAmericaToolStripMenuItem.Click

        DownloadToolStripMenuItem.Enabled = False


        downloadForm = New frmDownload
        downloadForm.MdiParent = Me
        downloadForm.Cursor = Cursors.WaitCursor

        Dim URL As String = FindURL("SouthAmerica")
        Try
        Catch ex As Exception
        End Try
        Dim ext As ExtractLinksClass = New ExtractLinksClass()
        ext.URL = URL
        ext.StartDelegate = AddressOf ExtractLinks
        Dim extractThread As New Thread(AddressOf ext.StartExtracting)
        threadCount += 1
        extractThread.Name = "Thread " & threadCount.ToString
        extractThread.IsBackground = True

        AddHandler ext.DoneExtracting, AddressOf Done

        downloadForm.Show()
        extractThread.Start()

    End Sub

    Private Sub CaliforniaClimateZonesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    ''' <summary>
    ''' Runs on the worker thread. It converts the active .epw window's file into temp1.met one data
    ''' line at a time and reports progress as it goes.
    ''' </summary>
    Private Sub My_BgWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles My_BgWorker.DoWork

        Dim frm As Form
        Dim StartTime As Long
        Dim EndTime As Long

        Dim totalTimeGetLine As Long
        Dim totalTimeWrite As Long

        ' Reads the MDI parent's active child from the worker thread. If no child is open, the run
        ' is marked cancelled, so RunWorkerCompleted shows nothing.
        frm = Me.ActiveMdiChild
        If frm Is Nothing Then
            e.Cancel = True
            Exit Sub
        End If

        Dim txt As System.Windows.Forms.RichTextBox
        ' The same late-bound cast as in the edit commands. A non-RichTextBox active control
        ' throws here, and RunWorkerCompleted reports that as e.Error.
        txt = frm.ActiveControl

        ' Turns off the Windows Forms cross-thread check for all controls. With it off, the direct
        ' reads of txt.Lines and the writes to tspbWC below do not throw.
        System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
        Dim lineCount As Integer = 0

        ' Output always goes to temp1.met in the program folder and is overwritten on every run.
        ' RunWorkerCompleted reopens it through tempMetFile.
        tempMetFile = System.Windows.Forms.Application.StartupPath + "\" + "temp1.met"
        ' File.CreateText truncates any earlier temp1.met.
        Dim outputWriter As StreamWriter = File.CreateText(tempMetFile)


        ' The line count comes from the window text and sets how many lines the loop reads from
        ' the file.
        lineCount = txt.Lines.Length
        ' The message box is shown from the worker thread, and the conversion does not continue
        ' until it is dismissed.
        MsgBox("Converting " & Str(lineCount - 8) & "lines of data")

        ' Starts at -1 so that the first row with day "1" and hour "1" raises it to 0. Rows that
        ' come before any such row carry "-1" in their time code.
        Dim timeCount As Integer = -1
        ' The data is re-read from the window's file on disk, not from the window text, so unsaved
        ' edits in the window are not converted. The window only supplies the path and line count.
        Dim inputReader As StreamReader = New StreamReader(frm.Text)
        Dim inputString As String


        ' Reads past the 8 header lines, so the next ReadLine returns the first data row.
        For i = 1 To 8


            inputString = inputReader.ReadLine()

        Next
        Dim lineArray() As String
        ' j is not used as an index. It only bounds how many rows are read and drives the progress
        ' value.
        For j = 8 To lineCount - 2
            StartTime = timeGetTime

            inputString = inputReader.ReadLine()
            EndTime = timeGetTime
            totalTimeGetLine += EndTime - StartTime


            lineArray = Split(inputString, ",", , CompareMethod.Binary)

            ' A line with no comma, such as an empty line or a read past the end, splits into one
            ' element and ends the conversion.
            If lineArray.Length = 1 Then
                Exit For
            End If


            ' Fields 2 and 3 are the day and hour columns in the grid layout. The comparison is on
            ' strings, so "01" does not count as a new month.
            If lineArray(2) = "1" And lineArray(3) = "1" Then


                timeCount += 1
            End If
            ' Joins the hour minus one, the day and the month counter. For example, day "12" and
            ' hour "7" with timeCount 2 give "6" & "12" & "2" = "6122", and day 1 hour 1 in the
            ' first month gives "010".
            Dim timeCode As String = Val(lineArray(3)) - 1 & lineArray(2) & timeCount

            outputWriter.Write(timeCode)
            outputWriter.Write(",")
            ' By the grid's .epw column names, the output order is dry bulb (6), dew point (7), an
            ' empty field, RH (8), wind speed (21), wind direction (20), global horizontal (13),
            ' diffuse horizontal (15), direct normal (14) and total sky cover (22). This matches
            ' the order of the .met columns.
            outputWriter.Write(lineArray(6))
            outputWriter.Write(",")
            outputWriter.Write(lineArray(7))
            outputWriter.Write(",")
            ' The second comma leaves the ground temperature column empty, because no .epw field
            ' is mapped to it.
            outputWriter.Write(",")

            outputWriter.Write(lineArray(8))
            outputWriter.Write(",")

            outputWriter.Write(lineArray(21))
            outputWriter.Write(",")

            outputWriter.Write(lineArray(20))
            outputWriter.Write(",")
            outputWriter.Write(lineArray(13))
            outputWriter.Write(",")
            outputWriter.Write(lineArray(15))
            outputWriter.Write(",")
            outputWriter.Write(lineArray(14))
            outputWriter.Write(",")
            ' Sky cover is divided by 10, so "7" is written as 0.7. Val turns a non-numeric field
            ' into 0.
            outputWriter.WriteLine(Val(lineArray(22)) / 10)


            ' CInt rounds the percentage. With 8768 lines, j = 8 gives 0 and the last j, 8766,
            ' gives CInt(99.99), which is 100.
            My_BgWorker.ReportProgress(CInt(j / (lineCount - 1) * 100))
            SetLabelText_ThreadSafe(tsslWC, FormatPercent(j / (lineCount - 1)))


            ' EndTime was taken right after the ReadLine, so this difference is the time spent
            ' splitting, writing and reporting for the row.
            StartTime = timeGetTime
            totalTimeWrite += StartTime - EndTime


        Next j

        ' Closing the writer flushes temp1.met before RunWorkerCompleted opens it for reading.
        outputWriter.Close()
        outputWriter.Dispose()

        inputReader.Close()
        inputReader.Dispose()

        ' Sets the progress bar directly from the worker thread, which works only because the
        ' cross-thread check was turned off above.
        tspbWC.Value = 0
        SetLabelText_ThreadSafe(tsslWC, FormatPercent(0))
    End Sub

    ''' <summary>
    ''' Declared from winmm.dll. DoWork reads it before and after each ReadLine to add up the time
    ''' spent reading and the time spent on the rest of each row.
    ''' </summary>
    Private Declare Function timeGetTime Lib "winmm.dll" () As Long


    ''' <summary>
    ''' The BackgroundWorker raises this on the UI thread for each ReportProgress call, so the bar
    ''' is set on its own thread.
    ''' </summary>
    Private Sub My_BgWorker_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles My_BgWorker.ProgressChanged

        tspbWC.Value = e.ProgressPercentage
    End Sub

    ''' <summary>
    ''' This runs on the UI thread after DoWork finishes. It re-enables the Convert button, then shows
    ''' the worker's error, or nothing if the worker stopped early, or else temp1.met in a new child
    ''' window titled with its full path.
    ''' </summary>
    Private Sub My_BgWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles My_BgWorker.RunWorkerCompleted

        ' Re-enabled before the result checks, so a failed or cancelled run can be started again.
        ConvertToolStripButton2.Enabled = True
        If e.Error IsNot Nothing Then
            MsgBox(e.Error.Message, , "ex")
            Exit Sub
        ElseIf e.Cancelled Then
            Exit Sub
        End If

        Dim txt As New System.Windows.Forms.RichTextBox

        With txt

            .Multiline = True
            .ScrollBars = RichTextBoxScrollBars.Both

            .Dock = System.Windows.Forms.DockStyle.Fill
        End With
        Dim frm As New System.Windows.Forms.Form
        frm.Controls.Add(txt)

        Dim inputReader As StreamReader = New StreamReader(tempMetFile)
        Dim inputString As String
        inputString = inputReader.ReadToEnd()

        txt.Text = inputString
        inputReader.Close()
        inputReader.Dispose()

        frm.Text = tempMetFile
        frm.MdiParent = Me
        frm.Show()

        MsgBox("Converted " & Str(txt.Lines.Length - 8) & "lines of data")

    End Sub

    ''' <summary>
    ''' Downloads the page at the given address and lists every relative link ending in .epw or
    ''' .zip. Other relative links are fetched and searched the same way, by recursion on the same
    ''' thread, each page once a crawl. Returns "Done", which reaches Done through
    ''' DoneExtractLinksArgs.Total.
    ''' </summary>
    Public Function ExtractLinks(ByVal URL As String) As String

        Dim strDone As String = "Done"
        ' The current thread is captured so that its name can be passed along with each link added
        ' to the list.
        Dim t As Thread = Thread.CurrentThread
        Dim client As New WebClient()
        Dim content As String = ""
        ' The page is recorded before it is downloaded, so a link back to it from any page in the
        ' same crawl is not followed again.
        crawledPages.Add(URL)
        Try
            ' On a download error the message is shown and content stays "", which yields no
            ' matches, so the page adds nothing.
            content = client.DownloadString(URL)
        Catch ex As Exception
            MsgBox(ex.Message, , "ex")
        End Try


        Try

            Dim links As System.Text.RegularExpressions.MatchCollection
            Dim match As System.Text.RegularExpressions.Match
            ' Matches only anchors whose href is in single quotes. Group 1 is the address and
            ' group 2 the anchor text. Without RegexOptions, "." does not cross line breaks, so an
            ' anchor split over lines is not found.
            links = System.Text.RegularExpressions.Regex.Matches(content, "<a.*?href='(.*?)'.*?>(.*?)</a>")
            Dim totNumbLinks As Integer
            Dim linkNumber As Integer

            ' Turns off the cross-thread check for the whole program before this thread touches
            ' the download form.
            System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
            totNumbLinks = links.Count


            ' The progress bar belongs to the UI thread, so its setup runs through Invoke, which
            ' waits until the values are set.
            Me.Invoke(New MethodInvoker(Sub()
            downloadForm.tspbFrmDownload.Maximum = totNumbLinks
            downloadForm.tspbFrmDownload.Minimum = 0
            ' Step is an Integer, so the percentage is rounded. For example, 50 links give 100/51
            ' = 1.96, a step of 2.
            downloadForm.tspbFrmDownload.Step = (1 / (totNumbLinks + 1) * 100)
                                        End Sub))


            For Each match In links
                linkNumber += 1

                ' Invoke is synchronous, so the lambda reads linkNumber while it still holds this
                ' iteration's value.
                Me.Invoke(New MethodInvoker(Sub()
                downloadForm.tsslFrmDownload.Text = FormatPercent(linkNumber / totNumbLinks)
                downloadForm.tspbFrmDownload.PerformStep()
                                            End Sub))

                ' The href exactly as written on the page, relative or absolute.
                Dim RawLink As String = match.Groups(1).Value

                ' In-page anchors, script links, mail links, any link containing "#", and absolute
                ' http or https links are all skipped. Only relative links are resolved and
                ' followed.
                If RawLink.StartsWith("#") Then


                ElseIf RawLink.ToLower.StartsWith("javascript:") Then


                ElseIf RawLink.ToLower.StartsWith("mailto:") Then


                ElseIf RawLink.Contains("#") Then


                ElseIf RawLink.StartsWith("http://") = False And RawLink.StartsWith("https://") = False Then
                    ' Resolves the relative link against the address of the page it was found on.
                    Dim link As String = MapUrl(URL, RawLink)


                    ' A link whose anchor text starts with an image tag is neither listed nor
                    ' followed.
                    If match.Groups(2).Value.StartsWith("<img") Then

                    Else
                        ' The extension check is case-sensitive, so ".EPW" or ".ZIP" links are
                        ' treated as pages and crawled instead.
                        If link.Substring(link.Length - 4) = ".epw" Or link.Substring(link.Length - 4) = ".zip" Then


                            ' On the crawl thread this is true once the form's handles exist, so
                            ' the entry is added through Invoke.
                            If downloadForm.clbDownloadFiles.InvokeRequired = True Then
                                Dim arrline() As String
                                arrline = Split(link, "/", , CompareMethod.Binary)

                                downloadForm.clbDownloadFiles.Invoke(New AddLinksToCheckBoxDelegate(AddressOf AddLinksToCheckBox), t.Name, downloadForm.clbDownloadFiles, "[" & arrline(arrline.Length - 1) & "]-->" & link)


                            Else
                                ' When no Invoke is needed, the raw anchor text from group 2 is
                                ' added instead of the bracketed entry.
                                downloadForm.clbDownloadFiles.Items.Add(match.Groups(2).Value)
                            End If
                        ElseIf Not crawledPages.Contains(link) Then
                            ' Recurses on this same thread before moving to the next link, so the
                            ' whole crawl is depth-first and the stack grows with each level of
                            ' the site.
                            ExtractLinks(link)

                        End If
                    End If


                End If

            Next
        Catch ex As Exception
            ' An exception stops the scan of this page's remaining links. Pages higher up the
            ' recursion carry on with their own links.
            MsgBox(ex.Message, , "ex")


        End Try

        ' This status is returned even after errors. Only the outermost call's return value
        ' reaches Done.
        Return strDone


    End Function
    ''' <summary>
    ''' Resolves a relative href against a page address using string operations on the base's
    ''' scheme, authority and path.
    ''' </summary>
    Public Function MapUrl(ByVal baseAddress As String, ByVal relativePath As String) As String
        Dim baseUri As Uri = New Uri(baseAddress)


        If relativePath = "./" Then
            relativePath = "/"
        End If

        If relativePath.StartsWith("/") Then
            Return baseUri.Scheme + Uri.SchemeDelimiter + baseUri.Authority + relativePath
        Else

            ' AbsolutePath excludes the query string. The trailing slash is trimmed, so "/a/b/"
            ' becomes "/a/b".
            Dim relativeToCurrentDir As String = baseUri.AbsolutePath
            relativeToCurrentDir = relativeToCurrentDir.Split("?")(0).TrimEnd("/")


            ' If the last segment contains a dot, it is taken to be a file name and dropped.
            ' "/a/b/page.html" becomes "/a/b", while "/a/b" keeps "b" as a directory.
            If relativeToCurrentDir.Split("/")(relativeToCurrentDir.Split("/").Length - 1).Contains(".") Then
                relativeToCurrentDir = relativeToCurrentDir.Substring(0, relativeToCurrentDir.LastIndexOf("/"))
            End If

            baseAddress = baseUri.Scheme + Uri.SchemeDelimiter + baseUri.Authority + relativeToCurrentDir

            While relativePath.StartsWith("../")
                relativePath = relativePath.Substring(3)
                If baseAddress.LastIndexOf("/") > baseAddress.IndexOf("//") + 2 Then
                    baseAddress = baseAddress.Substring(0, baseAddress.LastIndexOf("/")).TrimEnd("/")
                End If
            End While
            Return baseAddress + "/" + relativePath
        End If
    End Function

    Private Sub CentralAmericaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Same steps as the Africa handler, using the Asia line (index 1).
    ''' </summary>
    Private Sub AsiaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AsiaToolStripMenuItem.Click
        DownloadToolStripMenuItem.Enabled = False


        downloadForm = New frmDownload
        downloadForm.MdiParent = Me
        downloadForm.Cursor = Cursors.WaitCursor

        Dim URL As String = FindURL("Asia")
        Try
        Catch ex As Exception
        End Try

        Dim ext As ExtractLinksClass = New ExtractLinksClass()
        ext.URL = URL
        ext.StartDelegate = AddressOf ExtractLinks
        Dim extractThread As New Thread(AddressOf ext.StartExtracting)
        threadCount += 1
        extractThread.Name = "Thread " & threadCount.ToString
        extractThread.IsBackground = True

        AddHandler ext.DoneExtracting, AddressOf Done

        downloadForm.Show()
        extractThread.Start()
    End Sub

    ''' <summary>
    ''' Same steps as the Africa handler, using the CaliforniaClimateZones line (index 4).
    ''' </summary>
    Private Sub CaliforniaClimateZonesToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CaliforniaClimateZonesToolStripMenuItem.Click

        DownloadToolStripMenuItem.Enabled = False


        downloadForm = New frmDownload
        downloadForm.MdiParent = Me
        downloadForm.Cursor = Cursors.WaitCursor

        Dim URL As String = FindURL("CaliforniaClimateZones")
        Try
        Catch ex As Exception
        End Try

        Dim ext As ExtractLinksClass = New ExtractLinksClass()
        ext.URL = URL
        ext.StartDelegate = AddressOf ExtractLinks
        Dim extractThread As New Thread(AddressOf ext.StartExtracting)
        threadCount += 1
        extractThread.Name = "Thread " & threadCount.ToString
        extractThread.IsBackground = True

        AddHandler ext.DoneExtracting, AddressOf Done
        downloadForm.Show()
        extractThread.Start()
    End Sub

    ''' <summary>
    ''' Same steps as the Africa handler, using the CentralAmerica line (index 6).
    ''' </summary>
    Private Sub CentralAmericaToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CentralAmericaToolStripMenuItem.Click

        DownloadToolStripMenuItem.Enabled = False


        downloadForm = New frmDownload
        downloadForm.MdiParent = Me
        downloadForm.Cursor = Cursors.WaitCursor

        Dim URL As String = FindURL("CentralAmerica")
        Try
        Catch ex As Exception
        End Try
        Dim ext As ExtractLinksClass = New ExtractLinksClass()
        ext.URL = URL
        ext.StartDelegate = AddressOf ExtractLinks
        Dim extractThread As New Thread(AddressOf ext.StartExtracting)
        threadCount += 1
        extractThread.Name = "Thread " & threadCount.ToString
        extractThread.IsBackground = True

        AddHandler ext.DoneExtracting, AddressOf Done
        downloadForm.Show()
        extractThread.Start()
    End Sub

    ''' <summary>
    ''' Same steps as the Africa handler, using the SouthwestPacific line (index 7).
    ''' </summary>
    Private Sub SouthwestPacificToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SouthwestPacificToolStripMenuItem.Click

        DownloadToolStripMenuItem.Enabled = False


        downloadForm = New frmDownload
        downloadForm.MdiParent = Me
        downloadForm.Cursor = Cursors.WaitCursor

        Dim URL As String = FindURL("SouthwestPacific")
        Try
        Catch ex As Exception
        End Try

        Dim ext As ExtractLinksClass = New ExtractLinksClass()
        ext.URL = URL
        ext.StartDelegate = AddressOf ExtractLinks
        Dim extractThread As New Thread(AddressOf ext.StartExtracting)
        threadCount += 1
        extractThread.Name = "Thread " & threadCount.ToString
        extractThread.IsBackground = True

        AddHandler ext.DoneExtracting, AddressOf Done

        downloadForm.Show()
        extractThread.Start()
    End Sub

    ''' <summary>
    ''' Same steps as the Africa handler, using the USA line (index 3).
    ''' </summary>
    Private Sub USAToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles USAToolStripMenuItem.Click


        DownloadToolStripMenuItem.Enabled = False


        downloadForm = New frmDownload
        downloadForm.MdiParent = Me
        downloadForm.Cursor = Cursors.WaitCursor

        Dim URL As String = FindURL("USA")
        Try
        Catch ex As Exception
        End Try

        Dim ext As ExtractLinksClass = New ExtractLinksClass()
        ext.URL = URL
        ext.StartDelegate = AddressOf ExtractLinks
        Dim extractThread As New Thread(AddressOf ext.StartExtracting)
        threadCount += 1
        extractThread.Name = "Thread " & threadCount.ToString
        extractThread.IsBackground = True
        AddHandler ext.DoneExtracting, AddressOf Done

        downloadForm.Show()
        extractThread.Start()
    End Sub

    ''' <summary>
    ''' Same steps as the Africa handler, using the Canada line (index 5).
    ''' </summary>
    Private Sub CanadaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CanadaToolStripMenuItem.Click


        DownloadToolStripMenuItem.Enabled = False


        downloadForm = New frmDownload
        downloadForm.MdiParent = Me
        downloadForm.Cursor = Cursors.WaitCursor

        Dim URL As String = FindURL("Canada")

        Try
        Catch ex As Exception
        End Try

        Dim ext As ExtractLinksClass = New ExtractLinksClass()
        ext.URL = URL
        ext.StartDelegate = AddressOf ExtractLinks
        Dim extractThread As New Thread(AddressOf ext.StartExtracting)
        threadCount += 1
        extractThread.Name = "Thread " & threadCount.ToString
        extractThread.IsBackground = True
        AddHandler ext.DoneExtracting, AddressOf Done
        downloadForm.Show()
        extractThread.Start()

    End Sub

    ''' <summary>
    ''' A one-use holder per crawl. The region handler fills URL and StartDelegate before starting
    ''' the thread on StartExtracting.
    ''' </summary>
    Private Class ExtractLinksClass
        Public URL As String
        Public StartDelegate As StartExtractLinksDelegate

        ''' <summary>
        ''' Raised on the crawl thread, not the UI thread, which is why Done checks InvokeRequired.
        ''' </summary>
        Public Event DoneExtracting(ByVal sender As Object, ByVal e As DoneExtractLinksArgs)

        Public Sub StartExtracting()

            'Starts the extracting process by calling the method specified by StartDelegate.
            Dim result As String = StartDelegate(URL)

            'The extract has completed so raise the DoneExtracting event.
            Dim args As DoneExtractLinksArgs = New DoneExtractLinksArgs(Thread.CurrentThread.Name, result)
            RaiseEvent DoneExtracting(Me, args)
        End Sub
    End Class

    ''' <summary>
    ''' Reads the preferences file on every call and returns the line for Region by fixed position:
    ''' 0 Africa, 1 Asia, 2 SouthAmerica, 3 USA, 4 CaliforniaClimateZones, 5 Canada, 6
    ''' CentralAmerica, 7 SouthwestPacific, 8 Europe. This order must match the ReadLine and
    ''' WriteLine order in PreferencesToolStripMenuItem_Click. A missing file is first written with
    ''' frmPreferences' default addresses, as that handler does.
    ''' </summary>
    Function FindURL(ByVal Region As String) As String

        Dim strFileContent As String
        Dim strArray() As String
        If Not File.Exists(strPreferencesFile) Then
            Dim frmPre As frmPreferences = New frmPreferences
            ' Nine addresses joined with CRLF plus a final CRLF, so the split below yields ten
            ' elements, the last of them empty.
            File.WriteAllText(strPreferencesFile, String.Join(vbCrLf, {frmPre.strAfricaWA, frmPre.strAsiaWA, frmPre.strSouthAmericaWA, frmPre.strUSAWA, frmPre.strCaliforniaClimateZonesWA, frmPre.strCanadaWA, frmPre.strCentralAmericaWA, frmPre.strSouthwestPacificWA, frmPre.strEuropeWA}) & vbCrLf)
            frmPre.Dispose()
        End If
        Dim sr As StreamReader = File.OpenText(strPreferencesFile)


        strFileContent = sr.ReadToEnd
        sr.Close()
        sr.Dispose()

        ' Lines are split on CRLF, which the writers of this file set as NewLine. A
        ' file with fewer than nine lines makes the index for the later regions out of range.
        strArray = Split(strFileContent, vbCrLf, -1, CompareMethod.Binary)

        ' Each name is compared case-sensitively with the keys the region handlers pass in.
        Select Case Region
            Case "Africa"
                Return strArray(0)

            Case "Asia"
                Return strArray(1)

            Case "SouthAmerica"
                Return strArray(2)

            Case "USA"
                Return strArray(3)


            Case "CaliforniaClimateZones"

                Return strArray(4)

            Case "Canada"
                Return strArray(5)


            Case "CentralAmerica"

                Return strArray(6)

            Case "SouthwestPacific"

                Return strArray(7)

            Case "Europe"

                Return strArray(8)

            ' Any other region name, including a different letter case, falls back to the Europe
            ' line at index 8.
            Case Else

                Return strArray(8)

        End Select
    End Function


    ''' <summary>
    ''' Fills a new preferences form's text boxes from the file, or writes the default addresses to
    ''' the file when none exists, and then shows the form.
    ''' </summary>
    Private Sub PreferencesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreferencesToolStripMenuItem.Click

        Dim frmPre As frmPreferences = New frmPreferences
        frmPre.MdiParent = Me
        Dim sr As StreamReader
        Dim outputWriter As StreamWriter
        Dim FileExist As Boolean

        FileExist = System.IO.File.Exists(strPreferencesFile)
        If FileExist Then
            sr = System.IO.File.OpenText(strPreferencesFile)
            ' The nine ReadLine calls must keep this order, which FindURL's indexes depend on. A
            ' shorter file makes the later ReadLine calls return Nothing, leaving those boxes
            ' empty.
            frmPre.txtAfricaWA.Text = sr.ReadLine
            frmPre.txtAsiaWA.Text = sr.ReadLine
            frmPre.txtSouthAmericaWA.Text = sr.ReadLine
            frmPre.txtUSAWA.Text = sr.ReadLine
            frmPre.txtCaliforniaClimateZonesWA.Text = sr.ReadLine
            frmPre.txtCanadaWA.Text = sr.ReadLine
            frmPre.txtCentralAmericaWA.Text = sr.ReadLine
            frmPre.txtSouthwestPacificWA.Text = sr.ReadLine
            frmPre.txtEuropeWA.Text = sr.ReadLine

            sr.Close()
        Else
            outputWriter = New StreamWriter(strPreferencesFile)
            ' CRLF line ends match the separator FindURL splits on.
            outputWriter.NewLine = vbCrLf
            outputWriter.WriteLine(frmPre.strAfricaWA)
            frmPre.txtAfricaWA.Text = frmPre.strAfricaWA
            outputWriter.WriteLine(frmPre.strAsiaWA)
            frmPre.txtAsiaWA.Text = frmPre.strAsiaWA
            outputWriter.WriteLine(frmPre.strSouthAmericaWA)
            frmPre.txtSouthAmericaWA.Text = frmPre.strSouthAmericaWA
            outputWriter.WriteLine(frmPre.strUSAWA)
            frmPre.txtUSAWA.Text = frmPre.strUSAWA
            outputWriter.WriteLine(frmPre.strCaliforniaClimateZonesWA)
            frmPre.txtCaliforniaClimateZonesWA.Text = frmPre.strCaliforniaClimateZonesWA
            outputWriter.WriteLine(frmPre.strCanadaWA)
            frmPre.txtCanadaWA.Text = frmPre.strCanadaWA
            outputWriter.WriteLine(frmPre.strCentralAmericaWA)
            frmPre.txtCentralAmericaWA.Text = frmPre.strCentralAmericaWA
            outputWriter.WriteLine(frmPre.strSouthwestPacificWA)
            frmPre.txtSouthwestPacificWA.Text = frmPre.strSouthwestPacificWA
            outputWriter.WriteLine(frmPre.strEuropeWA)
            frmPre.txtEuropeWA.Text = frmPre.strEuropeWA
            outputWriter.Close()

        End If


        ' The form is shown without waiting, so this handler does not save anything the user edits
        ' in it.
        frmPre.Show()
    End Sub

    ''' <summary>
    ''' Converts an .epw file on the UI thread into a .met file beside it, shows the result in a new
    ''' child window and reports the number of lines.
    ''' </summary>
    Private Sub Convert_EPW(ByVal epw_infilename As String)

        ' Replaces the last four characters, so "C:\w\site.epw" becomes "C:\w\site.met". The
        ' caller checks the extension first.
        Dim FileNameAndPaths As String = epw_infilename.Substring(0, epw_infilename.Length - 4) & ".met"
        ' An existing .met with the same name is overwritten without asking.
        Dim outputWriter As StreamWriter = File.CreateText(FileNameAndPaths)


        Dim timeCount As Integer = -1

        Dim epwfileArray() As String
        ' Unlike DoWork, this reads the whole input file at once and takes the row count from the
        ' file, not from a window.
        epwfileArray = System.IO.File.ReadAllLines(epw_infilename)

        Dim lineArray() As String
        For j = 8 To epwfileArray.Length - 1

            lineArray = Split(epwfileArray(j), ",", , CompareMethod.Binary)

            ' A line without commas ends the conversion, and the rows already written are kept.
            If lineArray.Length = 1 Then
                Exit For
            End If


            If lineArray(2) = "1" And lineArray(3) = "1" Then


                timeCount += 1
            End If
            ' Builds the same time code as DoWork. For example, day "1" and hour "1" in the first
            ' month give "010".
            Dim timeCode As String = Val(lineArray(3)) - 1 & lineArray(2) & timeCount

            outputWriter.Write(timeCode)
            outputWriter.Write(",")
            outputWriter.Write(lineArray(6))
            outputWriter.Write(",")
            outputWriter.Write(lineArray(7))
            outputWriter.Write(",")
            outputWriter.Write(",")

            outputWriter.Write(lineArray(8))
            outputWriter.Write(",")

            outputWriter.Write(lineArray(21))
            outputWriter.Write(",")

            outputWriter.Write(lineArray(20))
            outputWriter.Write(",")
            outputWriter.Write(lineArray(13))
            outputWriter.Write(",")
            outputWriter.Write(lineArray(15))
            outputWriter.Write(",")
            outputWriter.Write(lineArray(14))
            outputWriter.Write(",")
            outputWriter.WriteLine(Val(lineArray(22)) / 10)


            ' The Double percentage is rounded into the Integer Value. With 8768 lines, row 8
            ' gives 0.
            tspbWC.Value = j / (epwfileArray.Length - 1) * 100
            SetLabelText_ThreadSafe(tsslWC, FormatPercent(j / (epwfileArray.Length - 1)))



        Next j

        outputWriter.Close()
        outputWriter.Dispose()

        ' Resets the progress bar and label once the file is written.
        tspbWC.Value = 0
        SetLabelText_ThreadSafe(tsslWC, FormatPercent(0))
        Dim txt As New System.Windows.Forms.RichTextBox

        With txt

            .Multiline = True
            .ScrollBars = RichTextBoxScrollBars.Both

            .Dock = System.Windows.Forms.DockStyle.Fill
        End With
        Dim frm As New System.Windows.Forms.Form
        frm.Controls.Add(txt)

        ' The output is reloaded from disk, so the window shows exactly what was written.
        Dim inputReader As StreamReader = New StreamReader(FileNameAndPaths)
        Dim inputString As String
        inputString = inputReader.ReadToEnd()

        txt.Text = inputString
        inputReader.Close()
        inputReader.Dispose()

        frm.Text = FileNameAndPaths
        frm.MdiParent = Me
        frm.Show()

        ' Sets the Convert button enabled again, which leaves it usable after a conversion
        ' triggered by Open.
        ConvertToolStripButton2.Enabled = True
        ' Counts every line after the header, including any after an early stop.
        MsgBox("Converted " & Str(epwfileArray.Length - 8) & " lines of data")

    End Sub
    ''' <summary>
    ''' Starts a process on the help PDF in the program folder.
    ''' </summary>
    Private Sub HelpfileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpfileToolStripMenuItem.Click
        Dim proc As New Process
        proc.StartInfo.FileName = System.Windows.Forms.Application.StartupPath() & "\" & "HTB2 Weather File Software.pdf"
        proc.Start()
    End Sub

    ''' <summary>
    ''' Starts a process on the .epw information PDF in the program folder.
    ''' </summary>
    Private Sub EPWToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EPWToolStripMenuItem.Click
        Dim proc As New Process
        proc.StartInfo.FileName = System.Windows.Forms.Application.StartupPath() & "\" & "weatherdatainformation.pdf"
        proc.Start()
    End Sub

    ''' <summary>
    ''' Starts a process on the .met reference PDF in the program folder.
    ''' </summary>
    Private Sub METToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles METToolStripMenuItem.Click
        Dim proc As New Process
        proc.StartInfo.FileName = System.Windows.Forms.Application.StartupPath() & "\" & "r210_user 205.pdf"
        proc.Start()
    End Sub

End Class
End Namespace
