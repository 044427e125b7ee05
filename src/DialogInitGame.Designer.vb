<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogInitGame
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DialogInitGame))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.CMD_OK = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.CMD_Help = New System.Windows.Forms.Button()
        Me.TB_Startwert = New System.Windows.Forms.TextBox()
        Me.TB_Legs = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ComboBoxPlayerNames = New System.Windows.Forms.ComboBox()
        Me.CheckedListBoxPlayerNames = New System.Windows.Forms.CheckedListBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.CheckBoxDoubleOut = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBoxAverageMode = New System.Windows.Forms.GroupBox()
        Me.RadioPerWurf = New System.Windows.Forms.RadioButton()
        Me.RadioPerDart = New System.Windows.Forms.RadioButton()
        Me.GroupBoxCaptureMode = New System.Windows.Forms.GroupBox()
        Me.RadioCaptureAll = New System.Windows.Forms.RadioButton()
        Me.RadioCapturePerDart = New System.Windows.Forms.RadioButton()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBoxAverageMode.SuspendLayout()
        Me.GroupBoxCaptureMode.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 47.36842!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 52.63158!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 81.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.CMD_OK, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.CMD_Help, 2, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(226, 596)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(249, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'CMD_OK
        '
        Me.CMD_OK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_OK.Location = New System.Drawing.Point(3, 3)
        Me.CMD_OK.Name = "CMD_OK"
        Me.CMD_OK.Size = New System.Drawing.Size(67, 23)
        Me.CMD_OK.TabIndex = 5
        Me.CMD_OK.Text = "OK"
        Me.CMD_OK.UseVisualStyleBackColor = True
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cancel_Button.Location = New System.Drawing.Point(89, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 6
        Me.Cancel_Button.Text = "Cancel"
        '
        'CMD_Help
        '
        Me.CMD_Help.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_Help.Location = New System.Drawing.Point(170, 3)
        Me.CMD_Help.Name = "CMD_Help"
        Me.CMD_Help.Size = New System.Drawing.Size(67, 23)
        Me.CMD_Help.TabIndex = 13
        Me.CMD_Help.Text = "Hilfe"
        Me.CMD_Help.UseVisualStyleBackColor = True
        '
        'TB_Startwert
        '
        Me.TB_Startwert.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_Startwert.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Startwert.Location = New System.Drawing.Point(226, 276)
        Me.TB_Startwert.Name = "TB_Startwert"
        Me.TB_Startwert.Size = New System.Drawing.Size(177, 31)
        Me.TB_Startwert.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.TB_Startwert, "Meist werden die Werte 301 oder 501 verwendet.")
        '
        'TB_Legs
        '
        Me.TB_Legs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_Legs.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Legs.Location = New System.Drawing.Point(226, 321)
        Me.TB_Legs.Name = "TB_Legs"
        Me.TB_Legs.Size = New System.Drawing.Size(177, 31)
        Me.TB_Legs.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.TB_Legs, "Meist werden 3 oder 5 gespielt.")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(26, 278)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(97, 25)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Startwert"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(26, 323)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 25)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Sätze"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Enabled = False
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(31, 37)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(172, 49)
        Me.TextBox1.TabIndex = 9
        Me.TextBox1.Text = "Spieler auswählen oder Namen eingeben."
        '
        'ComboBoxPlayerNames
        '
        Me.ComboBoxPlayerNames.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxPlayerNames.FormattingEnabled = True
        Me.ComboBoxPlayerNames.Location = New System.Drawing.Point(226, 37)
        Me.ComboBoxPlayerNames.MaxLength = 125
        Me.ComboBoxPlayerNames.Name = "ComboBoxPlayerNames"
        Me.ComboBoxPlayerNames.Size = New System.Drawing.Size(221, 33)
        Me.ComboBoxPlayerNames.TabIndex = 1
        '
        'CheckedListBoxPlayerNames
        '
        Me.CheckedListBoxPlayerNames.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CheckedListBoxPlayerNames.CheckOnClick = True
        Me.CheckedListBoxPlayerNames.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckedListBoxPlayerNames.FormattingEnabled = True
        Me.CheckedListBoxPlayerNames.Location = New System.Drawing.Point(226, 93)
        Me.CheckedListBoxPlayerNames.Name = "CheckedListBoxPlayerNames"
        Me.CheckedListBoxPlayerNames.Size = New System.Drawing.Size(221, 132)
        Me.CheckedListBoxPlayerNames.TabIndex = 2
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Enabled = False
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(31, 93)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(136, 59)
        Me.TextBox2.TabIndex = 12
        Me.TextBox2.Text = "Der markierte Spieler fängt an."
        '
        'CheckBoxDoubleOut
        '
        Me.CheckBoxDoubleOut.AutoSize = True
        Me.CheckBoxDoubleOut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxDoubleOut.Location = New System.Drawing.Point(226, 381)
        Me.CheckBoxDoubleOut.Name = "CheckBoxDoubleOut"
        Me.CheckBoxDoubleOut.Size = New System.Drawing.Size(12, 11)
        Me.CheckBoxDoubleOut.TabIndex = 14
        Me.CheckBoxDoubleOut.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(26, 375)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 25)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Double Out"
        '
        'GroupBoxAverageMode
        '
        Me.GroupBoxAverageMode.Controls.Add(Me.RadioPerWurf)
        Me.GroupBoxAverageMode.Controls.Add(Me.RadioPerDart)
        Me.GroupBoxAverageMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxAverageMode.Location = New System.Drawing.Point(20, 425)
        Me.GroupBoxAverageMode.Name = "GroupBoxAverageMode"
        Me.GroupBoxAverageMode.Size = New System.Drawing.Size(318, 63)
        Me.GroupBoxAverageMode.TabIndex = 17
        Me.GroupBoxAverageMode.TabStop = False
        Me.GroupBoxAverageMode.Text = "Schnittberechnung"
        '
        'RadioPerWurf
        '
        Me.RadioPerWurf.AutoSize = True
        Me.RadioPerWurf.Location = New System.Drawing.Point(200, 26)
        Me.RadioPerWurf.Name = "RadioPerWurf"
        Me.RadioPerWurf.Size = New System.Drawing.Size(112, 29)
        Me.RadioPerWurf.TabIndex = 1
        Me.RadioPerWurf.TabStop = True
        Me.RadioPerWurf.Text = "per Wurf"
        Me.RadioPerWurf.UseVisualStyleBackColor = True
        '
        'RadioPerDart
        '
        Me.RadioPerDart.AutoSize = True
        Me.RadioPerDart.Location = New System.Drawing.Point(87, 26)
        Me.RadioPerDart.Name = "RadioPerDart"
        Me.RadioPerDart.Size = New System.Drawing.Size(107, 29)
        Me.RadioPerDart.TabIndex = 0
        Me.RadioPerDart.TabStop = True
        Me.RadioPerDart.Text = "per Dart"
        Me.RadioPerDart.UseVisualStyleBackColor = True
        '
        'GroupBoxCaptureMode
        '
        Me.GroupBoxCaptureMode.Controls.Add(Me.RadioCaptureAll)
        Me.GroupBoxCaptureMode.Controls.Add(Me.RadioCapturePerDart)
        Me.GroupBoxCaptureMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxCaptureMode.Location = New System.Drawing.Point(22, 507)
        Me.GroupBoxCaptureMode.Name = "GroupBoxCaptureMode"
        Me.GroupBoxCaptureMode.Size = New System.Drawing.Size(318, 63)
        Me.GroupBoxCaptureMode.TabIndex = 18
        Me.GroupBoxCaptureMode.TabStop = False
        Me.GroupBoxCaptureMode.Text = "Erfassung der Punkte"
        '
        'RadioCaptureAll
        '
        Me.RadioCaptureAll.AutoSize = True
        Me.RadioCaptureAll.Location = New System.Drawing.Point(199, 29)
        Me.RadioCaptureAll.Name = "RadioCaptureAll"
        Me.RadioCaptureAll.Size = New System.Drawing.Size(112, 29)
        Me.RadioCaptureAll.TabIndex = 1
        Me.RadioCaptureAll.TabStop = True
        Me.RadioCaptureAll.Text = "per Wurf"
        Me.RadioCaptureAll.UseVisualStyleBackColor = True
        '
        'RadioCapturePerDart
        '
        Me.RadioCapturePerDart.AutoSize = True
        Me.RadioCapturePerDart.Location = New System.Drawing.Point(85, 28)
        Me.RadioCapturePerDart.Name = "RadioCapturePerDart"
        Me.RadioCapturePerDart.Size = New System.Drawing.Size(107, 29)
        Me.RadioCapturePerDart.TabIndex = 0
        Me.RadioCapturePerDart.TabStop = True
        Me.RadioCapturePerDart.Text = "per Dart"
        Me.RadioCapturePerDart.UseVisualStyleBackColor = True
        '
        'DialogInitGame
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(487, 637)
        Me.Controls.Add(Me.GroupBoxCaptureMode)
        Me.Controls.Add(Me.GroupBoxAverageMode)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CheckBoxDoubleOut)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.CheckedListBoxPlayerNames)
        Me.Controls.Add(Me.ComboBoxPlayerNames)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TB_Legs)
        Me.Controls.Add(Me.TB_Startwert)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogInitGame"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "DartCount Setup"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBoxAverageMode.ResumeLayout(False)
        Me.GroupBoxAverageMode.PerformLayout()
        Me.GroupBoxCaptureMode.ResumeLayout(False)
        Me.GroupBoxCaptureMode.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents TB_Startwert As System.Windows.Forms.TextBox
    Friend WithEvents TB_Legs As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBoxPlayerNames As System.Windows.Forms.ComboBox
    Friend WithEvents CheckedListBoxPlayerNames As System.Windows.Forms.CheckedListBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents CMD_OK As System.Windows.Forms.Button
    Friend WithEvents CMD_Help As System.Windows.Forms.Button
    Friend WithEvents CheckBoxDoubleOut As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxAverageMode As System.Windows.Forms.GroupBox
    Friend WithEvents RadioPerWurf As System.Windows.Forms.RadioButton
    Friend WithEvents RadioPerDart As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBoxCaptureMode As System.Windows.Forms.GroupBox
    Friend WithEvents RadioCapturePerDart As System.Windows.Forms.RadioButton
    Friend WithEvents RadioCaptureAll As System.Windows.Forms.RadioButton

End Class
