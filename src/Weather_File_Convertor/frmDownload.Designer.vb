Namespace Weather_File_Convertor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDownload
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.clbDownloadFiles = New System.Windows.Forms.CheckedListBox
        Me.btnDownload = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.ssFormDownload = New System.Windows.Forms.StatusStrip
        Me.tspbFrmDownload = New System.Windows.Forms.ToolStripProgressBar
        Me.tsslFrmDownload = New System.Windows.Forms.ToolStripStatusLabel
        Me.ssFormDownload.SuspendLayout()
        Me.SuspendLayout()
        '
        'clbDownloadFiles
        '
        Me.clbDownloadFiles.FormattingEnabled = True
        Me.clbDownloadFiles.HorizontalScrollbar = True
        Me.clbDownloadFiles.Location = New System.Drawing.Point(12, 12)
        Me.clbDownloadFiles.Name = "clbDownloadFiles"
        Me.clbDownloadFiles.Size = New System.Drawing.Size(860, 484)
        Me.clbDownloadFiles.TabIndex = 0
        '
        'btnDownload
        '
        Me.btnDownload.Location = New System.Drawing.Point(84, 525)
        Me.btnDownload.Name = "btnDownload"
        Me.btnDownload.Size = New System.Drawing.Size(75, 23)
        Me.btnDownload.TabIndex = 1
        Me.btnDownload.Text = "Download"
        Me.btnDownload.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(701, 524)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'ssFormDownload
        '
        Me.ssFormDownload.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspbFrmDownload, Me.tsslFrmDownload})
        Me.ssFormDownload.Location = New System.Drawing.Point(0, 554)
        Me.ssFormDownload.Name = "ssFormDownload"
        Me.ssFormDownload.Size = New System.Drawing.Size(872, 22)
        Me.ssFormDownload.TabIndex = 3
        Me.ssFormDownload.Text = "StatusStrip1"
        '
        'tspbFrmDownload
        '
        Me.tspbFrmDownload.Name = "tspbFrmDownload"
        Me.tspbFrmDownload.Size = New System.Drawing.Size(100, 16)
        '
        'tsslFrmDownload
        '
        Me.tsslFrmDownload.Name = "tsslFrmDownload"
        Me.tsslFrmDownload.Size = New System.Drawing.Size(0, 17)
        '
        'frmDownload
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(872, 576)
        Me.Controls.Add(Me.ssFormDownload)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnDownload)
        Me.Controls.Add(Me.clbDownloadFiles)
        Me.Name = "frmDownload"
        Me.Text = "Weather files"
        Me.ssFormDownload.ResumeLayout(False)
        Me.ssFormDownload.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents clbDownloadFiles As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnDownload As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ssFormDownload As System.Windows.Forms.StatusStrip
    Friend WithEvents tspbFrmDownload As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents tsslFrmDownload As System.Windows.Forms.ToolStripStatusLabel
End Class
End Namespace
