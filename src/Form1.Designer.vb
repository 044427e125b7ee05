<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.GroupBoxDarts = New System.Windows.Forms.GroupBox()
        Me.TB_Dart3 = New System.Windows.Forms.TextBox()
        Me.TB_Dart2 = New System.Windows.Forms.TextBox()
        Me.TB_Dart1 = New System.Windows.Forms.TextBox()
        Me.DGV1 = New System.Windows.Forms.DataGridView()
        Me.TextBoxFinish = New System.Windows.Forms.TextBox()
        Me.GroupBoxFinish = New System.Windows.Forms.GroupBox()
        Me.GroupBoxSchnitt = New System.Windows.Forms.GroupBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItemFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemNewPlayers = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemNewGame = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItemEnd = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemColors = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemShowHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÜberDartcountToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBoxDarts.SuspendLayout()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxFinish.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxDarts
        '
        Me.GroupBoxDarts.Controls.Add(Me.TB_Dart3)
        Me.GroupBoxDarts.Controls.Add(Me.TB_Dart2)
        Me.GroupBoxDarts.Controls.Add(Me.TB_Dart1)
        Me.GroupBoxDarts.Location = New System.Drawing.Point(12, 12)
        Me.GroupBoxDarts.Name = "GroupBoxDarts"
        Me.GroupBoxDarts.Size = New System.Drawing.Size(147, 99)
        Me.GroupBoxDarts.TabIndex = 2
        Me.GroupBoxDarts.TabStop = False
        Me.GroupBoxDarts.Text = "Darts"
        '
        'TB_Dart3
        '
        Me.TB_Dart3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_Dart3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Dart3.Location = New System.Drawing.Point(5, 68)
        Me.TB_Dart3.Name = "TB_Dart3"
        Me.TB_Dart3.Size = New System.Drawing.Size(136, 20)
        Me.TB_Dart3.TabIndex = 2
        '
        'TB_Dart2
        '
        Me.TB_Dart2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_Dart2.Location = New System.Drawing.Point(4, 42)
        Me.TB_Dart2.Name = "TB_Dart2"
        Me.TB_Dart2.Size = New System.Drawing.Size(136, 20)
        Me.TB_Dart2.TabIndex = 1
        '
        'TB_Dart1
        '
        Me.TB_Dart1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_Dart1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TB_Dart1.Location = New System.Drawing.Point(4, 16)
        Me.TB_Dart1.Name = "TB_Dart1"
        Me.TB_Dart1.Size = New System.Drawing.Size(136, 20)
        Me.TB_Dart1.TabIndex = 0
        '
        'DGV1
        '
        Me.DGV1.AllowUserToAddRows = False
        Me.DGV1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DGV1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DGV1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGV1.Enabled = False
        Me.DGV1.Location = New System.Drawing.Point(606, 28)
        Me.DGV1.Name = "DGV1"
        Me.DGV1.RowHeadersVisible = False
        Me.DGV1.Size = New System.Drawing.Size(315, 263)
        Me.DGV1.TabIndex = 6
        '
        'TextBoxFinish
        '
        Me.TextBoxFinish.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxFinish.Location = New System.Drawing.Point(5, 19)
        Me.TextBoxFinish.Multiline = True
        Me.TextBoxFinish.Name = "TextBoxFinish"
        Me.TextBoxFinish.Size = New System.Drawing.Size(87, 68)
        Me.TextBoxFinish.TabIndex = 8
        '
        'GroupBoxFinish
        '
        Me.GroupBoxFinish.Controls.Add(Me.TextBoxFinish)
        Me.GroupBoxFinish.Location = New System.Drawing.Point(12, 193)
        Me.GroupBoxFinish.Name = "GroupBoxFinish"
        Me.GroupBoxFinish.Size = New System.Drawing.Size(140, 143)
        Me.GroupBoxFinish.TabIndex = 9
        Me.GroupBoxFinish.TabStop = False
        Me.GroupBoxFinish.Text = "Finish"
        '
        'GroupBoxSchnitt
        '
        Me.GroupBoxSchnitt.Location = New System.Drawing.Point(12, 391)
        Me.GroupBoxSchnitt.Name = "GroupBoxSchnitt"
        Me.GroupBoxSchnitt.Size = New System.Drawing.Size(104, 66)
        Me.GroupBoxSchnitt.TabIndex = 10
        Me.GroupBoxSchnitt.TabStop = False
        Me.GroupBoxSchnitt.Text = "Schnitt"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemFile, Me.ToolStripMenuItemColors, Me.ToolStripMenuItemHelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(970, 24)
        Me.MenuStrip1.TabIndex = 11
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItemFile
        '
        Me.ToolStripMenuItemFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemNewPlayers, Me.ToolStripMenuItemNewGame, Me.ToolStripSeparator1, Me.ToolStripMenuItemEnd})
        Me.ToolStripMenuItemFile.Name = "ToolStripMenuItemFile"
        Me.ToolStripMenuItemFile.Size = New System.Drawing.Size(37, 20)
        Me.ToolStripMenuItemFile.Text = "File"
        '
        'ToolStripMenuItemNewPlayers
        '
        Me.ToolStripMenuItemNewPlayers.Name = "ToolStripMenuItemNewPlayers"
        Me.ToolStripMenuItemNewPlayers.Size = New System.Drawing.Size(140, 22)
        Me.ToolStripMenuItemNewPlayers.Text = "Neue Spieler"
        '
        'ToolStripMenuItemNewGame
        '
        Me.ToolStripMenuItemNewGame.Name = "ToolStripMenuItemNewGame"
        Me.ToolStripMenuItemNewGame.Size = New System.Drawing.Size(140, 22)
        Me.ToolStripMenuItemNewGame.Text = "Neues Spiel"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(137, 6)
        '
        'ToolStripMenuItemEnd
        '
        Me.ToolStripMenuItemEnd.Name = "ToolStripMenuItemEnd"
        Me.ToolStripMenuItemEnd.Size = New System.Drawing.Size(140, 22)
        Me.ToolStripMenuItemEnd.Text = "Beenden"
        '
        'ToolStripMenuItemColors
        '
        Me.ToolStripMenuItemColors.Name = "ToolStripMenuItemColors"
        Me.ToolStripMenuItemColors.Size = New System.Drawing.Size(55, 20)
        Me.ToolStripMenuItemColors.Text = "Farben"
        '
        'ToolStripMenuItemHelp
        '
        Me.ToolStripMenuItemHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemShowHelp, Me.ÜberDartcountToolStripMenuItem})
        Me.ToolStripMenuItemHelp.Name = "ToolStripMenuItemHelp"
        Me.ToolStripMenuItemHelp.Size = New System.Drawing.Size(24, 20)
        Me.ToolStripMenuItemHelp.Text = "?"
        '
        'ToolStripMenuItemShowHelp
        '
        Me.ToolStripMenuItemShowHelp.Name = "ToolStripMenuItemShowHelp"
        Me.ToolStripMenuItemShowHelp.Size = New System.Drawing.Size(155, 22)
        Me.ToolStripMenuItemShowHelp.Text = "Hilfe"
        '
        'ÜberDartcountToolStripMenuItem
        '
        Me.ÜberDartcountToolStripMenuItem.Name = "ÜberDartcountToolStripMenuItem"
        Me.ÜberDartcountToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.ÜberDartcountToolStripMenuItem.Text = "Über Dartcount"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(970, 574)
        Me.Controls.Add(Me.GroupBoxSchnitt)
        Me.Controls.Add(Me.GroupBoxFinish)
        Me.Controls.Add(Me.DGV1)
        Me.Controls.Add(Me.GroupBoxDarts)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(832, 521)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.GroupBoxDarts.ResumeLayout(False)
        Me.GroupBoxDarts.PerformLayout()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxFinish.ResumeLayout(False)
        Me.GroupBoxFinish.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBoxDarts As System.Windows.Forms.GroupBox
    Friend WithEvents TB_Dart3 As System.Windows.Forms.TextBox
    Friend WithEvents TB_Dart2 As System.Windows.Forms.TextBox
    Friend WithEvents TB_Dart1 As System.Windows.Forms.TextBox
    Friend WithEvents DGV1 As System.Windows.Forms.DataGridView
    Friend WithEvents TextBoxFinish As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxFinish As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxSchnitt As System.Windows.Forms.GroupBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItemFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemColors As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemNewPlayers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItemEnd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemNewGame As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemShowHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ÜberDartcountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
