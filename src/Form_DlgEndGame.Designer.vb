<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_DlgEndGame
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_DlgEndGame))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.CMD_NewGame = New System.Windows.Forms.Button
        Me.CMD_Cancel = New System.Windows.Forms.Button
        Me.LabelWinner = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.CMD_NewGame, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.CMD_Cancel, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(284, 127)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(276, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'CMD_NewGame
        '
        Me.CMD_NewGame.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CMD_NewGame.Location = New System.Drawing.Point(12, 3)
        Me.CMD_NewGame.Name = "CMD_NewGame"
        Me.CMD_NewGame.Size = New System.Drawing.Size(114, 23)
        Me.CMD_NewGame.TabIndex = 0
        Me.CMD_NewGame.Text = "Noch einmal"
        '
        'CMD_Cancel
        '
        Me.CMD_Cancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CMD_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CMD_Cancel.Location = New System.Drawing.Point(150, 3)
        Me.CMD_Cancel.Name = "CMD_Cancel"
        Me.CMD_Cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CMD_Cancel.Size = New System.Drawing.Size(113, 23)
        Me.CMD_Cancel.TabIndex = 1
        Me.CMD_Cancel.Text = "Beenden"
        '
        'LabelWinner
        '
        Me.LabelWinner.AutoSize = True
        Me.LabelWinner.Location = New System.Drawing.Point(31, 34)
        Me.LabelWinner.Name = "LabelWinner"
        Me.LabelWinner.Size = New System.Drawing.Size(67, 13)
        Me.LabelWinner.TabIndex = 1
        Me.LabelWinner.Text = "LabelWinner"
        '
        'Form_DlgEndGame
        '
        Me.AcceptButton = Me.CMD_NewGame
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CMD_Cancel
        Me.ClientSize = New System.Drawing.Size(572, 168)
        Me.Controls.Add(Me.LabelWinner)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_DlgEndGame"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CMD_NewGame As System.Windows.Forms.Button
    Friend WithEvents CMD_Cancel As System.Windows.Forms.Button
    Friend WithEvents LabelWinner As System.Windows.Forms.Label

End Class
