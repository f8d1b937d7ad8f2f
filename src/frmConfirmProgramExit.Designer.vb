<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfirmProgramExit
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
        Me.lblDescription2 = New System.Windows.Forms.Label
        Me.btnDontExit = New System.Windows.Forms.Button
        Me.btnExitProgram = New System.Windows.Forms.Button
        Me.lblDescription = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblDescription2
        '
        Me.lblDescription2.AutoSize = True
        Me.lblDescription2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescription2.Location = New System.Drawing.Point(35, 95)
        Me.lblDescription2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDescription2.Name = "lblDescription2"
        Me.lblDescription2.Size = New System.Drawing.Size(435, 25)
        Me.lblDescription2.TabIndex = 8
        Me.lblDescription2.Text = "DATA NOT SAVED TO A FILE WILL BE LOST."
        '
        'btnDontExit
        '
        Me.btnDontExit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnDontExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnDontExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDontExit.Location = New System.Drawing.Point(364, 176)
        Me.btnDontExit.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDontExit.Name = "btnDontExit"
        Me.btnDontExit.Size = New System.Drawing.Size(228, 60)
        Me.btnDontExit.TabIndex = 6
        Me.btnDontExit.Text = "NO"
        Me.btnDontExit.UseVisualStyleBackColor = False
        '
        'btnExitProgram
        '
        Me.btnExitProgram.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnExitProgram.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExitProgram.Location = New System.Drawing.Point(74, 176)
        Me.btnExitProgram.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExitProgram.Name = "btnExitProgram"
        Me.btnExitProgram.Size = New System.Drawing.Size(228, 59)
        Me.btnExitProgram.TabIndex = 7
        Me.btnExitProgram.Text = "YES"
        Me.btnExitProgram.UseVisualStyleBackColor = False
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescription.Location = New System.Drawing.Point(26, 41)
        Me.lblDescription.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(482, 25)
        Me.lblDescription.TabIndex = 5
        Me.lblDescription.Text = "Are you sure you want to exit Zallerel Culvert Hydraulics?"
        '
        'frmConfirmProgramExit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnDontExit
        Me.ClientSize = New System.Drawing.Size(684, 276)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblDescription2)
        Me.Controls.Add(Me.btnDontExit)
        Me.Controls.Add(Me.btnExitProgram)
        Me.Controls.Add(Me.lblDescription)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConfirmProgramExit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDescription2 As System.Windows.Forms.Label
    Friend WithEvents btnDontExit As System.Windows.Forms.Button
    Friend WithEvents btnExitProgram As System.Windows.Forms.Button
    Friend WithEvents lblDescription As System.Windows.Forms.Label
End Class
