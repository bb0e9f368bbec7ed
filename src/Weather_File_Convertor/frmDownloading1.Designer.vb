Namespace Weather_File_Convertor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDownloading1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtFilesToDownload = New System.Windows.Forms.ListBox
        Me.SuspendLayout()
        '
        'txtFilesToDownload
        '
        Me.txtFilesToDownload.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtFilesToDownload.HorizontalScrollbar = True
        Me.txtFilesToDownload.Name = "txtFilesToDownload"
        Me.txtFilesToDownload.TabIndex = 0
        '
        'frmDownloading1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 300)
        Me.Controls.Add(Me.txtFilesToDownload)
        Me.Name = "frmDownloading1"
        Me.Text = "Downloading files"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtFilesToDownload As System.Windows.Forms.ListBox
End Class
End Namespace
