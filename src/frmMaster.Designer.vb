<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMaster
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMaster))
        Me.tFileName = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.bParcourir = New System.Windows.Forms.Button
        Me.tPassword = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.bRun = New System.Windows.Forms.Button
        Me.bFermer = New System.Windows.Forms.Button
        Me.Statut = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'tFileName
        '
        Me.tFileName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tFileName.Location = New System.Drawing.Point(12, 38)
        Me.tFileName.Name = "tFileName"
        Me.tFileName.Size = New System.Drawing.Size(427, 20)
        Me.tFileName.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Access Database :"
        '
        'bParcourir
        '
        Me.bParcourir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bParcourir.Location = New System.Drawing.Point(439, 38)
        Me.bParcourir.Name = "bParcourir"
        Me.bParcourir.Size = New System.Drawing.Size(28, 20)
        Me.bParcourir.TabIndex = 2
        Me.bParcourir.Text = "..."
        Me.bParcourir.UseVisualStyleBackColor = True
        '
        'tPassword
        '
        Me.tPassword.Location = New System.Drawing.Point(12, 89)
        Me.tPassword.Name = "tPassword"
        Me.tPassword.Size = New System.Drawing.Size(199, 20)
        Me.tPassword.TabIndex = 3
        Me.tPassword.UseSystemPasswordChar = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 73)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Password :"
        '
        'bRun
        '
        Me.bRun.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bRun.Location = New System.Drawing.Point(227, 136)
        Me.bRun.Name = "bRun"
        Me.bRun.Size = New System.Drawing.Size(125, 25)
        Me.bRun.TabIndex = 5
        Me.bRun.Text = "&Run..."
        Me.bRun.UseVisualStyleBackColor = True
        '
        'bFermer
        '
        Me.bFermer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bFermer.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bFermer.Location = New System.Drawing.Point(361, 136)
        Me.bFermer.Name = "bFermer"
        Me.bFermer.Size = New System.Drawing.Size(125, 25)
        Me.bFermer.TabIndex = 6
        Me.bFermer.Text = "&Close"
        Me.bFermer.UseVisualStyleBackColor = True
        '
        'Statut
        '
        Me.Statut.AutoSize = True
        Me.Statut.Location = New System.Drawing.Point(12, 136)
        Me.Statut.Name = "Statut"
        Me.Statut.Size = New System.Drawing.Size(0, 13)
        Me.Statut.TabIndex = 7
        '
        'frmMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bFermer
        Me.ClientSize = New System.Drawing.Size(501, 179)
        Me.Controls.Add(Me.Statut)
        Me.Controls.Add(Me.bFermer)
        Me.Controls.Add(Me.bRun)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tPassword)
        Me.Controls.Add(Me.bParcourir)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tFileName)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMaster"
        Me.Text = "ZalteRen AccessDBMaint"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tFileName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents bParcourir As System.Windows.Forms.Button
    Friend WithEvents tPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents bRun As System.Windows.Forms.Button
    Friend WithEvents bFermer As System.Windows.Forms.Button
    Friend WithEvents Statut As System.Windows.Forms.Label

End Class
