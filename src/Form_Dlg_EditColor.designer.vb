<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Dlg_EditColor
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.TrackBarRed = New System.Windows.Forms.TrackBar
        Me.TrackBarBlue = New System.Windows.Forms.TrackBar
        Me.TrackBarLight = New System.Windows.Forms.TrackBar
        Me.TrackBarGreen = New System.Windows.Forms.TrackBar
        Me.TextBoxNewColor = New System.Windows.Forms.TextBox
        Me.TextBoxOldColor = New System.Windows.Forms.TextBox
        Me.CmdOK = New System.Windows.Forms.Button
        Me.CmdCancel = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.TrackBarRed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarBlue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarGreen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TrackBarRed
        '
        Me.TrackBarRed.BackColor = System.Drawing.Color.Red
        Me.TrackBarRed.Location = New System.Drawing.Point(24, 116)
        Me.TrackBarRed.Name = "TrackBarRed"
        Me.TrackBarRed.Size = New System.Drawing.Size(440, 45)
        Me.TrackBarRed.TabIndex = 1
        '
        'TrackBarBlue
        '
        Me.TrackBarBlue.BackColor = System.Drawing.Color.Blue
        Me.TrackBarBlue.Location = New System.Drawing.Point(24, 246)
        Me.TrackBarBlue.Name = "TrackBarBlue"
        Me.TrackBarBlue.Size = New System.Drawing.Size(440, 45)
        Me.TrackBarBlue.TabIndex = 2
        '
        'TrackBarLight
        '
        Me.TrackBarLight.BackColor = System.Drawing.SystemColors.ControlLight
        Me.TrackBarLight.Location = New System.Drawing.Point(24, 311)
        Me.TrackBarLight.Name = "TrackBarLight"
        Me.TrackBarLight.Size = New System.Drawing.Size(440, 45)
        Me.TrackBarLight.TabIndex = 3
        '
        'TrackBarGreen
        '
        Me.TrackBarGreen.BackColor = System.Drawing.Color.Green
        Me.TrackBarGreen.Location = New System.Drawing.Point(24, 181)
        Me.TrackBarGreen.Name = "TrackBarGreen"
        Me.TrackBarGreen.Size = New System.Drawing.Size(440, 45)
        Me.TrackBarGreen.TabIndex = 4
        '
        'TextBoxNewColor
        '
        Me.TextBoxNewColor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBoxNewColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxNewColor.Location = New System.Drawing.Point(24, 27)
        Me.TextBoxNewColor.Multiline = True
        Me.TextBoxNewColor.Name = "TextBoxNewColor"
        Me.TextBoxNewColor.Size = New System.Drawing.Size(179, 73)
        Me.TextBoxNewColor.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.TextBoxNewColor, "Hier Farbnamen ändern.")
        '
        'TextBoxOldColor
        '
        Me.TextBoxOldColor.Enabled = False
        Me.TextBoxOldColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxOldColor.Location = New System.Drawing.Point(282, 27)
        Me.TextBoxOldColor.Multiline = True
        Me.TextBoxOldColor.Name = "TextBoxOldColor"
        Me.TextBoxOldColor.Size = New System.Drawing.Size(182, 73)
        Me.TextBoxOldColor.TabIndex = 6
        '
        'CmdOK
        '
        Me.CmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.CmdOK.Location = New System.Drawing.Point(220, 26)
        Me.CmdOK.Name = "CmdOK"
        Me.CmdOK.Size = New System.Drawing.Size(50, 30)
        Me.CmdOK.TabIndex = 7
        Me.CmdOK.Text = "OK"
        Me.CmdOK.UseVisualStyleBackColor = True
        '
        'CmdCancel
        '
        Me.CmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdCancel.Location = New System.Drawing.Point(220, 70)
        Me.CmdCancel.Name = "CmdCancel"
        Me.CmdCancel.Size = New System.Drawing.Size(50, 30)
        Me.CmdCancel.TabIndex = 8
        Me.CmdCancel.Text = "Cancel"
        Me.CmdCancel.UseVisualStyleBackColor = True
        '
        'Form_Dlg_EditColor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(493, 385)
        Me.ControlBox = False
        Me.Controls.Add(Me.CmdCancel)
        Me.Controls.Add(Me.CmdOK)
        Me.Controls.Add(Me.TextBoxOldColor)
        Me.Controls.Add(Me.TextBoxNewColor)
        Me.Controls.Add(Me.TrackBarGreen)
        Me.Controls.Add(Me.TrackBarLight)
        Me.Controls.Add(Me.TrackBarBlue)
        Me.Controls.Add(Me.TrackBarRed)
        Me.Name = "Form_Dlg_EditColor"
        Me.Text = "Edit Color"
        CType(Me.TrackBarRed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarBlue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarGreen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TrackBarRed As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBarBlue As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBarLight As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBarGreen As System.Windows.Forms.TrackBar
    Friend WithEvents TextBoxNewColor As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxOldColor As System.Windows.Forms.TextBox
    Friend WithEvents CmdOK As System.Windows.Forms.Button
    Friend WithEvents CmdCancel As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
