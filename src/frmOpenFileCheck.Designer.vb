<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOpenFileCheck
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
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.btnSaveFile = New System.Windows.Forms.Button()
        Me.btnDontSaveFile = New System.Windows.Forms.Button()
        Me.lblDescription2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescription.Location = New System.Drawing.Point(25, 21)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(438, 20)
        Me.lblDescription.TabIndex = 0
        Me.lblDescription.Text = "New will clear existing data, and any unsaved data will be lost."
        '
        'btnSaveFile
        '
        Me.btnSaveFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnSaveFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveFile.Location = New System.Drawing.Point(61, 143)
        Me.btnSaveFile.Name = "btnSaveFile"
        Me.btnSaveFile.Size = New System.Drawing.Size(171, 48)
        Me.btnSaveFile.TabIndex = 2
        Me.btnSaveFile.Text = "YES"
        Me.btnSaveFile.UseVisualStyleBackColor = False
        '
        'btnDontSaveFile
        '
        Me.btnDontSaveFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnDontSaveFile.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnDontSaveFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDontSaveFile.Location = New System.Drawing.Point(318, 143)
        Me.btnDontSaveFile.Name = "btnDontSaveFile"
        Me.btnDontSaveFile.Size = New System.Drawing.Size(171, 49)
        Me.btnDontSaveFile.TabIndex = 1
        Me.btnDontSaveFile.Text = "NO"
        Me.btnDontSaveFile.UseVisualStyleBackColor = False
        '
        'lblDescription2
        '
        Me.lblDescription2.AutoSize = True
        Me.lblDescription2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescription2.Location = New System.Drawing.Point(25, 64)
        Me.lblDescription2.Name = "lblDescription2"
        Me.lblDescription2.Size = New System.Drawing.Size(256, 20)
        Me.lblDescription2.TabIndex = 4
        Me.lblDescription2.Text = "Do you want to continue with New?"
        '
        'frmOpenFileCheck
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnDontSaveFile
        Me.ClientSize = New System.Drawing.Size(559, 274)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblDescription2)
        Me.Controls.Add(Me.btnDontSaveFile)
        Me.Controls.Add(Me.btnSaveFile)
        Me.Controls.Add(Me.lblDescription)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOpenFileCheck"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents btnSaveFile As System.Windows.Forms.Button
    Friend WithEvents btnDontSaveFile As System.Windows.Forms.Button
    Friend WithEvents lblDescription2 As System.Windows.Forms.Label
End Class
