<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Dlg_EditColorSchema
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Dlg_EditColorSchema))
        Me.ComboSchemaTextColor = New System.Windows.Forms.ComboBox()
        Me.ComboSchema = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ListBoxSchemaColors = New System.Windows.Forms.ListBox()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CMD_NewSchema = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CMD_DeleteSchema = New System.Windows.Forms.Button()
        Me.CMD_Undo = New System.Windows.Forms.Button()
        Me.CMD_NewColor = New System.Windows.Forms.Button()
        Me.CMD_ResetColors = New System.Windows.Forms.Button()
        Me.CMD_DeleteColor = New System.Windows.Forms.Button()
        Me.CMD_CloseForm = New System.Windows.Forms.Button()
        Me.TextBoxNeuerSchemaName = New System.Windows.Forms.TextBox()
        Me.LabelNeuerSchemaName = New System.Windows.Forms.Label()
        Me.PanelNeuerSchemaname = New System.Windows.Forms.Panel()
        Me.CMD_NeuerSchemaNameOK = New System.Windows.Forms.Button()
        Me.CMD_NoSchemaName = New System.Windows.Forms.Button()
        Me.PanelNeuerSchemaname.SuspendLayout()
        Me.SuspendLayout()
        '
        'ComboSchemaTextColor
        '
        Me.ComboSchemaTextColor.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ComboSchemaTextColor.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboSchemaTextColor.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboSchemaTextColor.FormattingEnabled = True
        Me.ComboSchemaTextColor.Location = New System.Drawing.Point(102, 105)
        Me.ComboSchemaTextColor.Name = "ComboSchemaTextColor"
        Me.ComboSchemaTextColor.Size = New System.Drawing.Size(207, 28)
        Me.ComboSchemaTextColor.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.ComboSchemaTextColor, "Textfarbe des Schemas auswählen.")
        '
        'ComboSchema
        '
        Me.ComboSchema.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboSchema.FormattingEnabled = True
        Me.ComboSchema.Location = New System.Drawing.Point(102, 45)
        Me.ComboSchema.Name = "ComboSchema"
        Me.ComboSchema.Size = New System.Drawing.Size(207, 28)
        Me.ComboSchema.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.ComboSchema, "Zu bearbeitendes Schema auswählen.")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(14, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 20)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Schema"
        '
        'ListBoxSchemaColors
        '
        Me.ListBoxSchemaColors.AllowDrop = True
        Me.ListBoxSchemaColors.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ListBoxSchemaColors.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBoxSchemaColors.FormattingEnabled = True
        Me.ListBoxSchemaColors.ItemHeight = 30
        Me.ListBoxSchemaColors.Location = New System.Drawing.Point(103, 156)
        Me.ListBoxSchemaColors.Name = "ListBoxSchemaColors"
        Me.ListBoxSchemaColors.Size = New System.Drawing.Size(206, 184)
        Me.ListBoxSchemaColors.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.ListBoxSchemaColors, "Doppelklick zum Ändern")
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape2, Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(326, 471)
        Me.ShapeContainer1.TabIndex = 6
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape2
        '
        Me.LineShape2.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.LineShape2.BorderWidth = 3
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = -4
        Me.LineShape2.X2 = 324
        Me.LineShape2.Y1 = 411
        Me.LineShape2.Y2 = 411
        '
        'LineShape1
        '
        Me.LineShape1.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.LineShape1.BorderWidth = 3
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = -4
        Me.LineShape1.X2 = 324
        Me.LineShape1.Y1 = 87
        Me.LineShape1.Y2 = 87
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(14, 110)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 20)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Textfarbe"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(14, 159)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 20)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Farben"
        '
        'CMD_NewSchema
        '
        Me.CMD_NewSchema.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_NewSchema.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMD_NewSchema.Location = New System.Drawing.Point(102, 9)
        Me.CMD_NewSchema.Name = "CMD_NewSchema"
        Me.CMD_NewSchema.Size = New System.Drawing.Size(69, 31)
        Me.CMD_NewSchema.TabIndex = 9
        Me.CMD_NewSchema.Text = "Neu"
        Me.ToolTip1.SetToolTip(Me.CMD_NewSchema, "Neues Farbschema anlegen")
        Me.CMD_NewSchema.UseVisualStyleBackColor = True
        '
        'CMD_DeleteSchema
        '
        Me.CMD_DeleteSchema.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_DeleteSchema.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMD_DeleteSchema.Location = New System.Drawing.Point(171, 9)
        Me.CMD_DeleteSchema.Name = "CMD_DeleteSchema"
        Me.CMD_DeleteSchema.Size = New System.Drawing.Size(69, 31)
        Me.CMD_DeleteSchema.TabIndex = 10
        Me.CMD_DeleteSchema.Text = "Entf."
        Me.ToolTip1.SetToolTip(Me.CMD_DeleteSchema, "Schema löschen")
        Me.CMD_DeleteSchema.UseVisualStyleBackColor = True
        '
        'CMD_Undo
        '
        Me.CMD_Undo.Enabled = False
        Me.CMD_Undo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_Undo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMD_Undo.Location = New System.Drawing.Point(240, 9)
        Me.CMD_Undo.Name = "CMD_Undo"
        Me.CMD_Undo.Size = New System.Drawing.Size(69, 31)
        Me.CMD_Undo.TabIndex = 11
        Me.CMD_Undo.Text = "Rückg."
        Me.ToolTip1.SetToolTip(Me.CMD_Undo, "Macht die letze(n) " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Aktionen rückgängig.")
        Me.CMD_Undo.UseVisualStyleBackColor = True
        '
        'CMD_NewColor
        '
        Me.CMD_NewColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_NewColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMD_NewColor.Location = New System.Drawing.Point(103, 367)
        Me.CMD_NewColor.Name = "CMD_NewColor"
        Me.CMD_NewColor.Size = New System.Drawing.Size(91, 29)
        Me.CMD_NewColor.TabIndex = 12
        Me.CMD_NewColor.Text = "Neu"
        Me.ToolTip1.SetToolTip(Me.CMD_NewColor, "Neue Farbe dem" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Schema hinzufügen.")
        Me.CMD_NewColor.UseVisualStyleBackColor = True
        '
        'CMD_ResetColors
        '
        Me.CMD_ResetColors.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_ResetColors.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMD_ResetColors.Location = New System.Drawing.Point(17, 9)
        Me.CMD_ResetColors.Name = "CMD_ResetColors"
        Me.CMD_ResetColors.Size = New System.Drawing.Size(71, 30)
        Me.CMD_ResetColors.TabIndex = 14
        Me.CMD_ResetColors.Text = "Reset"
        Me.ToolTip1.SetToolTip(Me.CMD_ResetColors, "Zurücksetzen auf Voreinstellung.")
        Me.CMD_ResetColors.UseVisualStyleBackColor = True
        '
        'CMD_DeleteColor
        '
        Me.CMD_DeleteColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_DeleteColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMD_DeleteColor.Location = New System.Drawing.Point(217, 367)
        Me.CMD_DeleteColor.Name = "CMD_DeleteColor"
        Me.CMD_DeleteColor.Size = New System.Drawing.Size(91, 29)
        Me.CMD_DeleteColor.TabIndex = 15
        Me.CMD_DeleteColor.Text = "Entf."
        Me.ToolTip1.SetToolTip(Me.CMD_DeleteColor, "Entfernt die aktuell" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ausgewählte Farbe.")
        Me.CMD_DeleteColor.UseVisualStyleBackColor = True
        '
        'CMD_CloseForm
        '
        Me.CMD_CloseForm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_CloseForm.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMD_CloseForm.Location = New System.Drawing.Point(18, 430)
        Me.CMD_CloseForm.Name = "CMD_CloseForm"
        Me.CMD_CloseForm.Size = New System.Drawing.Size(290, 29)
        Me.CMD_CloseForm.TabIndex = 16
        Me.CMD_CloseForm.Text = "Beenden"
        Me.ToolTip1.SetToolTip(Me.CMD_CloseForm, "Schließt dies Fenster.")
        Me.CMD_CloseForm.UseVisualStyleBackColor = True
        '
        'TextBoxNeuerSchemaName
        '
        Me.TextBoxNeuerSchemaName.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxNeuerSchemaName.Location = New System.Drawing.Point(15, 30)
        Me.TextBoxNeuerSchemaName.Name = "TextBoxNeuerSchemaName"
        Me.TextBoxNeuerSchemaName.Size = New System.Drawing.Size(194, 26)
        Me.TextBoxNeuerSchemaName.TabIndex = 17
        '
        'LabelNeuerSchemaName
        '
        Me.LabelNeuerSchemaName.AutoSize = True
        Me.LabelNeuerSchemaName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNeuerSchemaName.Location = New System.Drawing.Point(32, 8)
        Me.LabelNeuerSchemaName.Name = "LabelNeuerSchemaName"
        Me.LabelNeuerSchemaName.Size = New System.Drawing.Size(156, 16)
        Me.LabelNeuerSchemaName.TabIndex = 18
        Me.LabelNeuerSchemaName.Text = "Schemanamen angeben"
        '
        'PanelNeuerSchemaname
        '
        Me.PanelNeuerSchemaname.BackColor = System.Drawing.Color.PapayaWhip
        Me.PanelNeuerSchemaname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelNeuerSchemaname.Controls.Add(Me.CMD_NeuerSchemaNameOK)
        Me.PanelNeuerSchemaname.Controls.Add(Me.LabelNeuerSchemaName)
        Me.PanelNeuerSchemaname.Controls.Add(Me.TextBoxNeuerSchemaName)
        Me.PanelNeuerSchemaname.Controls.Add(Me.CMD_NoSchemaName)
        Me.PanelNeuerSchemaname.Location = New System.Drawing.Point(31, 41)
        Me.PanelNeuerSchemaname.Name = "PanelNeuerSchemaname"
        Me.PanelNeuerSchemaname.Size = New System.Drawing.Size(223, 107)
        Me.PanelNeuerSchemaname.TabIndex = 19
        Me.PanelNeuerSchemaname.Visible = False
        '
        'CMD_NeuerSchemaNameOK
        '
        Me.CMD_NeuerSchemaNameOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_NeuerSchemaNameOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMD_NeuerSchemaNameOK.Location = New System.Drawing.Point(13, 63)
        Me.CMD_NeuerSchemaNameOK.Name = "CMD_NeuerSchemaNameOK"
        Me.CMD_NeuerSchemaNameOK.Size = New System.Drawing.Size(88, 31)
        Me.CMD_NeuerSchemaNameOK.TabIndex = 20
        Me.CMD_NeuerSchemaNameOK.Text = "OK"
        Me.CMD_NeuerSchemaNameOK.UseVisualStyleBackColor = True
        '
        'CMD_NoSchemaName
        '
        Me.CMD_NoSchemaName.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_NoSchemaName.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMD_NoSchemaName.Location = New System.Drawing.Point(119, 63)
        Me.CMD_NoSchemaName.Name = "CMD_NoSchemaName"
        Me.CMD_NoSchemaName.Size = New System.Drawing.Size(88, 31)
        Me.CMD_NoSchemaName.TabIndex = 19
        Me.CMD_NoSchemaName.Text = "Abbruch"
        Me.CMD_NoSchemaName.UseVisualStyleBackColor = True
        '
        'Form_Dlg_EditColorSchema
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(326, 471)
        Me.Controls.Add(Me.PanelNeuerSchemaname)
        Me.Controls.Add(Me.CMD_CloseForm)
        Me.Controls.Add(Me.CMD_DeleteColor)
        Me.Controls.Add(Me.CMD_ResetColors)
        Me.Controls.Add(Me.CMD_NewColor)
        Me.Controls.Add(Me.CMD_Undo)
        Me.Controls.Add(Me.CMD_DeleteSchema)
        Me.Controls.Add(Me.CMD_NewSchema)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ListBoxSchemaColors)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboSchema)
        Me.Controls.Add(Me.ComboSchemaTextColor)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Dlg_EditColorSchema"
        Me.Text = "Form_Dlg_EditColorSchema"
        Me.PanelNeuerSchemaname.ResumeLayout(False)
        Me.PanelNeuerSchemaname.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ComboSchemaTextColor As System.Windows.Forms.ComboBox
    Friend WithEvents ComboSchema As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ListBoxSchemaColors As System.Windows.Forms.ListBox
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CMD_NewSchema As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents CMD_DeleteSchema As System.Windows.Forms.Button
    Friend WithEvents CMD_Undo As System.Windows.Forms.Button
    Friend WithEvents CMD_NewColor As System.Windows.Forms.Button
    Friend WithEvents CMD_ResetColors As System.Windows.Forms.Button
    Friend WithEvents CMD_DeleteColor As System.Windows.Forms.Button
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents CMD_CloseForm As System.Windows.Forms.Button
    Friend WithEvents TextBoxNeuerSchemaName As System.Windows.Forms.TextBox
    Friend WithEvents LabelNeuerSchemaName As System.Windows.Forms.Label
    Friend WithEvents PanelNeuerSchemaname As System.Windows.Forms.Panel
    Friend WithEvents CMD_NoSchemaName As System.Windows.Forms.Button
    Friend WithEvents CMD_NeuerSchemaNameOK As System.Windows.Forms.Button
End Class
