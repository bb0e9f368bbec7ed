Namespace Weather_File_Convertor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPreferences
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblAfricaWA = New System.Windows.Forms.Label
        Me.lblAsiaWA = New System.Windows.Forms.Label
        Me.lblSouthAmericaWA = New System.Windows.Forms.Label
        Me.lblUSAWA = New System.Windows.Forms.Label
        Me.lblCaliforniaClimateZonesWA = New System.Windows.Forms.Label
        Me.lblCanadaWA = New System.Windows.Forms.Label
        Me.lblCentralAmericaWA = New System.Windows.Forms.Label
        Me.lblSouthwestPacificWA = New System.Windows.Forms.Label
        Me.lblEuropeWA = New System.Windows.Forms.Label
        Me.txtAfricaWA = New System.Windows.Forms.TextBox
        Me.txtSouthAmericaWA = New System.Windows.Forms.TextBox
        Me.txtUSAWA = New System.Windows.Forms.TextBox
        Me.txtCaliforniaClimateZonesWA = New System.Windows.Forms.TextBox
        Me.txtCanadaWA = New System.Windows.Forms.TextBox
        Me.txtCentralAmericaWA = New System.Windows.Forms.TextBox
        Me.txtSouthwestPacificWA = New System.Windows.Forms.TextBox
        Me.txtEuropeWA = New System.Windows.Forms.TextBox
        Me.btnAfricaUpdate = New System.Windows.Forms.Button
        Me.btnAsiaUpdate = New System.Windows.Forms.Button
        Me.btnSouthAmericaUpdate = New System.Windows.Forms.Button
        Me.btnUSAUpdate = New System.Windows.Forms.Button
        Me.btnCaliforniaClimateZonesUpdate = New System.Windows.Forms.Button
        Me.btnCanadaUpdate = New System.Windows.Forms.Button
        Me.btnCentralAmericaUpdate = New System.Windows.Forms.Button
        Me.btnSouthwestPacificUpdate = New System.Windows.Forms.Button
        Me.btnEuropeUpdate = New System.Windows.Forms.Button
        Me.btnDone = New System.Windows.Forms.Button
        Me.txtAsiaWA = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'lblAfricaWA
        '
        Me.lblAfricaWA.AutoSize = True
        Me.lblAfricaWA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAfricaWA.Location = New System.Drawing.Point(48, 42)
        Me.lblAfricaWA.Name = "lblAfricaWA"
        Me.lblAfricaWA.Size = New System.Drawing.Size(42, 16)
        Me.lblAfricaWA.TabIndex = 0
        Me.lblAfricaWA.Text = "Africa"
        '
        'lblAsiaWA
        '
        Me.lblAsiaWA.AutoSize = True
        Me.lblAsiaWA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAsiaWA.Location = New System.Drawing.Point(48, 97)
        Me.lblAsiaWA.Name = "lblAsiaWA"
        Me.lblAsiaWA.Size = New System.Drawing.Size(35, 16)
        Me.lblAsiaWA.TabIndex = 1
        Me.lblAsiaWA.Text = "Asia"
        '
        'lblSouthAmericaWA
        '
        Me.lblSouthAmericaWA.AutoSize = True
        Me.lblSouthAmericaWA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSouthAmericaWA.Location = New System.Drawing.Point(48, 152)
        Me.lblSouthAmericaWA.Name = "lblSouthAmericaWA"
        Me.lblSouthAmericaWA.Size = New System.Drawing.Size(95, 16)
        Me.lblSouthAmericaWA.TabIndex = 2
        Me.lblSouthAmericaWA.Text = "South America"
        '
        'lblUSAWA
        '
        Me.lblUSAWA.AutoSize = True
        Me.lblUSAWA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUSAWA.Location = New System.Drawing.Point(48, 207)
        Me.lblUSAWA.Name = "lblUSAWA"
        Me.lblUSAWA.Size = New System.Drawing.Size(36, 16)
        Me.lblUSAWA.TabIndex = 3
        Me.lblUSAWA.Text = "USA"
        '
        'lblCaliforniaClimateZonesWA
        '
        Me.lblCaliforniaClimateZonesWA.AutoSize = True
        Me.lblCaliforniaClimateZonesWA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaliforniaClimateZonesWA.Location = New System.Drawing.Point(48, 262)
        Me.lblCaliforniaClimateZonesWA.Name = "lblCaliforniaClimateZonesWA"
        Me.lblCaliforniaClimateZonesWA.Size = New System.Drawing.Size(153, 16)
        Me.lblCaliforniaClimateZonesWA.TabIndex = 4
        Me.lblCaliforniaClimateZonesWA.Text = "California Climate Zones"
        '
        'lblCanadaWA
        '
        Me.lblCanadaWA.AutoSize = True
        Me.lblCanadaWA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCanadaWA.Location = New System.Drawing.Point(48, 317)
        Me.lblCanadaWA.Name = "lblCanadaWA"
        Me.lblCanadaWA.Size = New System.Drawing.Size(56, 16)
        Me.lblCanadaWA.TabIndex = 5
        Me.lblCanadaWA.Text = "Canada"
        '
        'lblCentralAmericaWA
        '
        Me.lblCentralAmericaWA.AutoSize = True
        Me.lblCentralAmericaWA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCentralAmericaWA.Location = New System.Drawing.Point(48, 372)
        Me.lblCentralAmericaWA.Name = "lblCentralAmericaWA"
        Me.lblCentralAmericaWA.Size = New System.Drawing.Size(103, 16)
        Me.lblCentralAmericaWA.TabIndex = 6
        Me.lblCentralAmericaWA.Text = "Central America"
        '
        'lblSouthwestPacificWA
        '
        Me.lblSouthwestPacificWA.AutoSize = True
        Me.lblSouthwestPacificWA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSouthwestPacificWA.Location = New System.Drawing.Point(48, 427)
        Me.lblSouthwestPacificWA.Name = "lblSouthwestPacificWA"
        Me.lblSouthwestPacificWA.Size = New System.Drawing.Size(112, 16)
        Me.lblSouthwestPacificWA.TabIndex = 7
        Me.lblSouthwestPacificWA.Text = "Southwest Pacific"
        '
        'lblEuropeWA
        '
        Me.lblEuropeWA.AutoSize = True
        Me.lblEuropeWA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEuropeWA.Location = New System.Drawing.Point(48, 482)
        Me.lblEuropeWA.Name = "lblEuropeWA"
        Me.lblEuropeWA.Size = New System.Drawing.Size(52, 16)
        Me.lblEuropeWA.TabIndex = 8
        Me.lblEuropeWA.Text = "Europe"
        '
        'txtAfricaWA
        '
        Me.txtAfricaWA.Location = New System.Drawing.Point(213, 39)
        Me.txtAfricaWA.Name = "txtAfricaWA"
        Me.txtAfricaWA.Size = New System.Drawing.Size(509, 20)
        Me.txtAfricaWA.TabIndex = 9
        '
        'txtSouthAmericaWA
        '
        Me.txtSouthAmericaWA.Location = New System.Drawing.Point(213, 149)
        Me.txtSouthAmericaWA.Name = "txtSouthAmericaWA"
        Me.txtSouthAmericaWA.Size = New System.Drawing.Size(509, 20)
        Me.txtSouthAmericaWA.TabIndex = 11
        '
        'txtUSAWA
        '
        Me.txtUSAWA.Location = New System.Drawing.Point(213, 204)
        Me.txtUSAWA.Name = "txtUSAWA"
        Me.txtUSAWA.Size = New System.Drawing.Size(509, 20)
        Me.txtUSAWA.TabIndex = 12
        '
        'txtCaliforniaClimateZonesWA
        '
        Me.txtCaliforniaClimateZonesWA.Location = New System.Drawing.Point(213, 259)
        Me.txtCaliforniaClimateZonesWA.Name = "txtCaliforniaClimateZonesWA"
        Me.txtCaliforniaClimateZonesWA.Size = New System.Drawing.Size(509, 20)
        Me.txtCaliforniaClimateZonesWA.TabIndex = 13
        '
        'txtCanadaWA
        '
        Me.txtCanadaWA.Location = New System.Drawing.Point(213, 314)
        Me.txtCanadaWA.Name = "txtCanadaWA"
        Me.txtCanadaWA.Size = New System.Drawing.Size(509, 20)
        Me.txtCanadaWA.TabIndex = 14
        '
        'txtCentralAmericaWA
        '
        Me.txtCentralAmericaWA.Location = New System.Drawing.Point(213, 369)
        Me.txtCentralAmericaWA.Name = "txtCentralAmericaWA"
        Me.txtCentralAmericaWA.Size = New System.Drawing.Size(509, 20)
        Me.txtCentralAmericaWA.TabIndex = 15
        '
        'txtSouthwestPacificWA
        '
        Me.txtSouthwestPacificWA.Location = New System.Drawing.Point(213, 424)
        Me.txtSouthwestPacificWA.Name = "txtSouthwestPacificWA"
        Me.txtSouthwestPacificWA.Size = New System.Drawing.Size(509, 20)
        Me.txtSouthwestPacificWA.TabIndex = 16
        '
        'txtEuropeWA
        '
        Me.txtEuropeWA.Location = New System.Drawing.Point(213, 479)
        Me.txtEuropeWA.Name = "txtEuropeWA"
        Me.txtEuropeWA.Size = New System.Drawing.Size(509, 20)
        Me.txtEuropeWA.TabIndex = 17
        '
        'btnAfricaUpdate
        '
        Me.btnAfricaUpdate.ForeColor = System.Drawing.Color.Blue
        Me.btnAfricaUpdate.Location = New System.Drawing.Point(670, 65)
        Me.btnAfricaUpdate.Name = "btnAfricaUpdate"
        Me.btnAfricaUpdate.Size = New System.Drawing.Size(52, 23)
        Me.btnAfricaUpdate.TabIndex = 18
        Me.btnAfricaUpdate.Text = "Update"
        Me.btnAfricaUpdate.UseVisualStyleBackColor = True
        '
        'btnAsiaUpdate
        '
        Me.btnAsiaUpdate.ForeColor = System.Drawing.Color.Blue
        Me.btnAsiaUpdate.Location = New System.Drawing.Point(670, 120)
        Me.btnAsiaUpdate.Name = "btnAsiaUpdate"
        Me.btnAsiaUpdate.Size = New System.Drawing.Size(52, 23)
        Me.btnAsiaUpdate.TabIndex = 19
        Me.btnAsiaUpdate.Text = "Update"
        Me.btnAsiaUpdate.UseVisualStyleBackColor = True
        '
        'btnSouthAmericaUpdate
        '
        Me.btnSouthAmericaUpdate.ForeColor = System.Drawing.Color.Blue
        Me.btnSouthAmericaUpdate.Location = New System.Drawing.Point(670, 175)
        Me.btnSouthAmericaUpdate.Name = "btnSouthAmericaUpdate"
        Me.btnSouthAmericaUpdate.Size = New System.Drawing.Size(52, 23)
        Me.btnSouthAmericaUpdate.TabIndex = 20
        Me.btnSouthAmericaUpdate.Text = "Update"
        Me.btnSouthAmericaUpdate.UseVisualStyleBackColor = True
        '
        'btnUSAUpdate
        '
        Me.btnUSAUpdate.ForeColor = System.Drawing.Color.Blue
        Me.btnUSAUpdate.Location = New System.Drawing.Point(670, 230)
        Me.btnUSAUpdate.Name = "btnUSAUpdate"
        Me.btnUSAUpdate.Size = New System.Drawing.Size(52, 23)
        Me.btnUSAUpdate.TabIndex = 21
        Me.btnUSAUpdate.Text = "Update"
        Me.btnUSAUpdate.UseVisualStyleBackColor = True
        '
        'btnCaliforniaClimateZonesUpdate
        '
        Me.btnCaliforniaClimateZonesUpdate.ForeColor = System.Drawing.Color.Blue
        Me.btnCaliforniaClimateZonesUpdate.Location = New System.Drawing.Point(670, 285)
        Me.btnCaliforniaClimateZonesUpdate.Name = "btnCaliforniaClimateZonesUpdate"
        Me.btnCaliforniaClimateZonesUpdate.Size = New System.Drawing.Size(52, 23)
        Me.btnCaliforniaClimateZonesUpdate.TabIndex = 22
        Me.btnCaliforniaClimateZonesUpdate.Text = "Update"
        Me.btnCaliforniaClimateZonesUpdate.UseVisualStyleBackColor = True
        '
        'btnCanadaUpdate
        '
        Me.btnCanadaUpdate.ForeColor = System.Drawing.Color.Blue
        Me.btnCanadaUpdate.Location = New System.Drawing.Point(670, 340)
        Me.btnCanadaUpdate.Name = "btnCanadaUpdate"
        Me.btnCanadaUpdate.Size = New System.Drawing.Size(52, 23)
        Me.btnCanadaUpdate.TabIndex = 23
        Me.btnCanadaUpdate.Text = "Update"
        Me.btnCanadaUpdate.UseVisualStyleBackColor = True
        '
        'btnCentralAmericaUpdate
        '
        Me.btnCentralAmericaUpdate.ForeColor = System.Drawing.Color.Blue
        Me.btnCentralAmericaUpdate.Location = New System.Drawing.Point(670, 395)
        Me.btnCentralAmericaUpdate.Name = "btnCentralAmericaUpdate"
        Me.btnCentralAmericaUpdate.Size = New System.Drawing.Size(52, 23)
        Me.btnCentralAmericaUpdate.TabIndex = 24
        Me.btnCentralAmericaUpdate.Text = "Update"
        Me.btnCentralAmericaUpdate.UseVisualStyleBackColor = True
        '
        'btnSouthwestPacificUpdate
        '
        Me.btnSouthwestPacificUpdate.ForeColor = System.Drawing.Color.Blue
        Me.btnSouthwestPacificUpdate.Location = New System.Drawing.Point(670, 450)
        Me.btnSouthwestPacificUpdate.Name = "btnSouthwestPacificUpdate"
        Me.btnSouthwestPacificUpdate.Size = New System.Drawing.Size(52, 23)
        Me.btnSouthwestPacificUpdate.TabIndex = 25
        Me.btnSouthwestPacificUpdate.Text = "Update"
        Me.btnSouthwestPacificUpdate.UseVisualStyleBackColor = True
        '
        'btnEuropeUpdate
        '
        Me.btnEuropeUpdate.ForeColor = System.Drawing.Color.Blue
        Me.btnEuropeUpdate.Location = New System.Drawing.Point(670, 505)
        Me.btnEuropeUpdate.Name = "btnEuropeUpdate"
        Me.btnEuropeUpdate.Size = New System.Drawing.Size(52, 23)
        Me.btnEuropeUpdate.TabIndex = 26
        Me.btnEuropeUpdate.Text = "Update"
        Me.btnEuropeUpdate.UseVisualStyleBackColor = True
        '
        'btnDone
        '
        Me.btnDone.Location = New System.Drawing.Point(670, 561)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Size = New System.Drawing.Size(52, 23)
        Me.btnDone.TabIndex = 27
        Me.btnDone.Text = "Done"
        Me.btnDone.UseVisualStyleBackColor = True
        '
        'txtAsiaWA
        '
        Me.txtAsiaWA.Location = New System.Drawing.Point(213, 94)
        Me.txtAsiaWA.Name = "txtAsiaWA"
        Me.txtAsiaWA.Size = New System.Drawing.Size(509, 20)
        Me.txtAsiaWA.TabIndex = 10
        '
        'frmPreferences
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(770, 625)
        Me.Controls.Add(Me.btnDone)
        Me.Controls.Add(Me.btnEuropeUpdate)
        Me.Controls.Add(Me.btnSouthwestPacificUpdate)
        Me.Controls.Add(Me.btnCentralAmericaUpdate)
        Me.Controls.Add(Me.btnCanadaUpdate)
        Me.Controls.Add(Me.btnCaliforniaClimateZonesUpdate)
        Me.Controls.Add(Me.btnUSAUpdate)
        Me.Controls.Add(Me.btnSouthAmericaUpdate)
        Me.Controls.Add(Me.btnAsiaUpdate)
        Me.Controls.Add(Me.btnAfricaUpdate)
        Me.Controls.Add(Me.txtEuropeWA)
        Me.Controls.Add(Me.txtSouthwestPacificWA)
        Me.Controls.Add(Me.txtCentralAmericaWA)
        Me.Controls.Add(Me.txtCanadaWA)
        Me.Controls.Add(Me.txtCaliforniaClimateZonesWA)
        Me.Controls.Add(Me.txtUSAWA)
        Me.Controls.Add(Me.txtSouthAmericaWA)
        Me.Controls.Add(Me.txtAsiaWA)
        Me.Controls.Add(Me.txtAfricaWA)
        Me.Controls.Add(Me.lblEuropeWA)
        Me.Controls.Add(Me.lblSouthwestPacificWA)
        Me.Controls.Add(Me.lblCentralAmericaWA)
        Me.Controls.Add(Me.lblCanadaWA)
        Me.Controls.Add(Me.lblCaliforniaClimateZonesWA)
        Me.Controls.Add(Me.lblUSAWA)
        Me.Controls.Add(Me.lblSouthAmericaWA)
        Me.Controls.Add(Me.lblAsiaWA)
        Me.Controls.Add(Me.lblAfricaWA)
        Me.Name = "frmPreferences"
        Me.Text = "Preferences"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblAfricaWA As System.Windows.Forms.Label
    Friend WithEvents lblAsiaWA As System.Windows.Forms.Label
    Friend WithEvents lblSouthAmericaWA As System.Windows.Forms.Label
    Friend WithEvents lblUSAWA As System.Windows.Forms.Label
    Friend WithEvents lblCaliforniaClimateZonesWA As System.Windows.Forms.Label
    Friend WithEvents lblCanadaWA As System.Windows.Forms.Label
    Friend WithEvents lblCentralAmericaWA As System.Windows.Forms.Label
    Friend WithEvents lblSouthwestPacificWA As System.Windows.Forms.Label
    Friend WithEvents lblEuropeWA As System.Windows.Forms.Label
    Friend WithEvents txtAfricaWA As System.Windows.Forms.TextBox
    Friend WithEvents txtSouthAmericaWA As System.Windows.Forms.TextBox
    Friend WithEvents txtUSAWA As System.Windows.Forms.TextBox
    Friend WithEvents txtCaliforniaClimateZonesWA As System.Windows.Forms.TextBox
    Friend WithEvents txtCanadaWA As System.Windows.Forms.TextBox
    Friend WithEvents txtCentralAmericaWA As System.Windows.Forms.TextBox
    Friend WithEvents txtSouthwestPacificWA As System.Windows.Forms.TextBox
    Friend WithEvents txtEuropeWA As System.Windows.Forms.TextBox
    Friend WithEvents btnAfricaUpdate As System.Windows.Forms.Button
    Friend WithEvents btnAsiaUpdate As System.Windows.Forms.Button
    Friend WithEvents btnSouthAmericaUpdate As System.Windows.Forms.Button
    Friend WithEvents btnUSAUpdate As System.Windows.Forms.Button
    Friend WithEvents btnCaliforniaClimateZonesUpdate As System.Windows.Forms.Button
    Friend WithEvents btnCanadaUpdate As System.Windows.Forms.Button
    Friend WithEvents btnCentralAmericaUpdate As System.Windows.Forms.Button
    Friend WithEvents btnSouthwestPacificUpdate As System.Windows.Forms.Button
    Friend WithEvents btnEuropeUpdate As System.Windows.Forms.Button
    Friend WithEvents btnDone As System.Windows.Forms.Button
    Friend WithEvents txtAsiaWA As System.Windows.Forms.TextBox
End Class
End Namespace
