''' <summary>
''' Edit menu jobs on the text of the active child window, through the main window's menu items.
''' </summary>
Public Class EditMenuTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own .met path in the temp folder, made unique by a GUID, and
    ''' Dispose deletes that file.
    ''' </summary>
    Private ReadOnly met As String = Path.Combine(Path.GetTempPath(), "wfc-" & Guid.NewGuid().ToString("N") & ".met")
    Private ReadOnly main As New MDIparent

    Public Sub New()
        main.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        main.Dispose()
        File.Delete(met)
    End Sub

    <Fact>
    Sub CutCopyPasteSelectAllUndoAndRedoActOnTheActiveText()
        File.WriteAllText(met, "alpha beta")
        ' The Open item shows a file dialog, and the met path is typed into it. A result of 0
        ' means that dialog was the only box to appear. The opened text then sits in a RichTextBox
        ' that is the active child's active control.
        Assert.Equal(0, DialogAnswers.Run(AddressOf main.OpenToolStripMenuItem.PerformClick, met))
        Dim text As RichTextBox = CType(main.ActiveMdiChild.ActiveControl, RichTextBox)

        text.Select(0, 5)
        main.CopyToolStripMenuItem.PerformClick()
        Assert.Equal("alpha", Clipboard.GetText())
        Assert.Equal("alpha beta", text.Text)

        ' Offset 5 is the space, so this selection is " beta" and cutting it leaves "alpha".
        text.Select(5, 5)
        main.CutToolStripMenuItem.PerformClick()
        Assert.Equal(" beta", Clipboard.GetText())
        Assert.Equal("alpha", text.Text)

        ' Undo and Redo do not touch the clipboard, so it still holds " beta" for the paste at
        ' offset 5.
        main.UndoToolStripMenuItem.PerformClick()
        Assert.Equal("alpha beta", text.Text)
        main.RedoToolStripMenuItem.PerformClick()
        Assert.Equal("alpha", text.Text)

        text.Select(5, 0)
        main.PasteToolStripMenuItem.PerformClick()
        Assert.Equal("alpha beta", text.Text)

        main.SelectAllToolStripMenuItem.PerformClick()
        Assert.Equal("alpha beta", text.SelectedText)
    End Sub
End Class
