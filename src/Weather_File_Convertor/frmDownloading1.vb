Namespace Weather_File_Convertor
''' <summary>
''' Downloads each address in txtFilesToDownload into the program folder, under the address's
''' last path segment, then tells how many files arrived.
''' </summary>
Public Class frmDownloading1

    Private Sub frmDownloading1_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Dim client As New System.Net.WebClient()
        Dim intDownloaded As Integer = 0

        For Each strURL As String In txtFilesToDownload.Items
            Dim arrline() As String
            arrline = Split(strURL, "/", , CompareMethod.Binary)
            Try
                client.DownloadFile(strURL, System.Windows.Forms.Application.StartupPath + "\" + arrline(arrline.Length - 1))
                intDownloaded += 1
            Catch ex As Exception
                ' A failed address shows its error and the others go on.
                MsgBox(ex.Message, , "ex")
            End Try
        Next

        client.Dispose()
        MsgBox("Downloaded " & Str(intDownloaded) & " of " & Str(txtFilesToDownload.Items.Count) & " files")
    End Sub
End Class
End Namespace
