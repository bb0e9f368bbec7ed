' Copies the part after the first ">" of each checked download entry into a new downloading form's
' list, then shows that form.
Namespace Weather_File_Convertor
Public Class frmDownload

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownload.Click
        Dim DownloadingFiles As New frmDownloading1
        For i = 0 To clbDownloadFiles.CheckedItems.Count - 1
            Dim arrItemParts() As String
            ' For "a>b>c" the added text is "b"; an item without ">" has no element 1, so the next
            ' line's index is out of range.
            arrItemParts = Split(clbDownloadFiles.CheckedItems(i), ">")
            DownloadingFiles.txtFilesToDownload.Items.Add(arrItemParts(1))
        Next
        DownloadingFiles.Show()
    End Sub
End Class
End Namespace
