<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEdit
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TS1 = New System.Windows.Forms.ToolStrip()
        Me.BtnPolice = New System.Windows.Forms.ToolStripButton()
        Me.BtnFond = New System.Windows.Forms.ToolStripButton()
        Me.BtnEnregistrer = New System.Windows.Forms.ToolStripButton()
        Me.RtbEdit = New System.Windows.Forms.RichTextBox()
        Me.FD1 = New System.Windows.Forms.FontDialog()
        Me.CD1 = New System.Windows.Forms.ColorDialog()
        Me.TS1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TS1
        '
        Me.TS1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BtnPolice, Me.BtnFond, Me.BtnEnregistrer})
        Me.TS1.Location = New System.Drawing.Point(0, 0)
        Me.TS1.Name = "TS1"
        Me.TS1.Size = New System.Drawing.Size(784, 25)
        Me.TS1.TabIndex = 0
        '
        'BtnPolice
        '
        Me.BtnPolice.Name = "BtnPolice"
        Me.BtnPolice.Size = New System.Drawing.Size(43, 22)
        Me.BtnPolice.Text = "Police"
        '
        'BtnFond
        '
        Me.BtnFond.Name = "BtnFond"
        Me.BtnFond.Size = New System.Drawing.Size(100, 22)
        Me.BtnFond.Text = "Couleur de fond"
        '
        'BtnEnregistrer
        '
        Me.BtnEnregistrer.Name = "BtnEnregistrer"
        Me.BtnEnregistrer.Size = New System.Drawing.Size(70, 22)
        Me.BtnEnregistrer.Text = "Enregistrer"
        '
        'RtbEdit
        '
        Me.RtbEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RtbEdit.Location = New System.Drawing.Point(0, 25)
        Me.RtbEdit.Name = "RtbEdit"
        Me.RtbEdit.Size = New System.Drawing.Size(784, 536)
        Me.RtbEdit.TabIndex = 1
        Me.RtbEdit.Text = ""
        '
        'FD1
        '
        Me.FD1.ShowColor = True
        '
        'frmEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.Controls.Add(Me.RtbEdit)
        Me.Controls.Add(Me.TS1)
        Me.Name = "frmEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Note de calcul"
        Me.TS1.ResumeLayout(False)
        Me.TS1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TS1 As System.Windows.Forms.ToolStrip
    Friend WithEvents BtnPolice As System.Windows.Forms.ToolStripButton
    Friend WithEvents BtnFond As System.Windows.Forms.ToolStripButton
    Friend WithEvents BtnEnregistrer As System.Windows.Forms.ToolStripButton
    Friend WithEvents RtbEdit As System.Windows.Forms.RichTextBox
    Friend WithEvents FD1 As System.Windows.Forms.FontDialog
    Friend WithEvents CD1 As System.Windows.Forms.ColorDialog
End Class
