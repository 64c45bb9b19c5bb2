<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FenVersion
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Requise par le Concepteur de formulaires Windows
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LblVersion = New System.Windows.Forms.Label()
        Me.LblLangue = New System.Windows.Forms.Label()
        Me.LstLangues = New System.Windows.Forms.ComboBox()
        Me.ChkInfoBulles = New System.Windows.Forms.CheckBox()
        Me.ChkDemarrage = New System.Windows.Forms.CheckBox()
        Me.BtnDefaut = New System.Windows.Forms.Button()
        Me.BtnFermer = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LblVersion
        '
        Me.LblVersion.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblVersion.Location = New System.Drawing.Point(13, 15)
        Me.LblVersion.Name = "LblVersion"
        Me.LblVersion.Size = New System.Drawing.Size(280, 33)
        Me.LblVersion.TabIndex = 0
        Me.LblVersion.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblLangue
        '
        Me.LblLangue.Location = New System.Drawing.Point(13, 60)
        Me.LblLangue.Name = "LblLangue"
        Me.LblLangue.Size = New System.Drawing.Size(120, 24)
        Me.LblLangue.TabIndex = 1
        '
        'LstLangues
        '
        Me.LstLangues.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LstLangues.Location = New System.Drawing.Point(143, 57)
        Me.LstLangues.Name = "LstLangues"
        Me.LstLangues.Size = New System.Drawing.Size(150, 24)
        Me.LstLangues.TabIndex = 2
        '
        'ChkInfoBulles
        '
        Me.ChkInfoBulles.Location = New System.Drawing.Point(13, 95)
        Me.ChkInfoBulles.Name = "ChkInfoBulles"
        Me.ChkInfoBulles.Size = New System.Drawing.Size(280, 24)
        Me.ChkInfoBulles.TabIndex = 3
        '
        'ChkDemarrage
        '
        Me.ChkDemarrage.Location = New System.Drawing.Point(13, 125)
        Me.ChkDemarrage.Name = "ChkDemarrage"
        Me.ChkDemarrage.Size = New System.Drawing.Size(280, 24)
        Me.ChkDemarrage.TabIndex = 4
        '
        'BtnDefaut
        '
        Me.BtnDefaut.Location = New System.Drawing.Point(13, 165)
        Me.BtnDefaut.Name = "BtnDefaut"
        Me.BtnDefaut.Size = New System.Drawing.Size(135, 50)
        Me.BtnDefaut.TabIndex = 5
        '
        'BtnFermer
        '
        Me.BtnFermer.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnFermer.Location = New System.Drawing.Point(158, 165)
        Me.BtnFermer.Name = "BtnFermer"
        Me.BtnFermer.Size = New System.Drawing.Size(135, 50)
        Me.BtnFermer.TabIndex = 6
        '
        'FenVersion
        '
        Me.AcceptButton = Me.BtnFermer
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnFermer
        Me.ClientSize = New System.Drawing.Size(306, 230)
        Me.Controls.Add(Me.LblVersion)
        Me.Controls.Add(Me.LblLangue)
        Me.Controls.Add(Me.LstLangues)
        Me.Controls.Add(Me.ChkInfoBulles)
        Me.Controls.Add(Me.ChkDemarrage)
        Me.Controls.Add(Me.BtnDefaut)
        Me.Controls.Add(Me.BtnFermer)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FenVersion"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "MemoPat"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LblVersion As System.Windows.Forms.Label
    Friend WithEvents LblLangue As System.Windows.Forms.Label
    Friend WithEvents LstLangues As System.Windows.Forms.ComboBox
    Friend WithEvents ChkInfoBulles As System.Windows.Forms.CheckBox
    Friend WithEvents ChkDemarrage As System.Windows.Forms.CheckBox
    Friend WithEvents BtnDefaut As System.Windows.Forms.Button
    Friend WithEvents BtnFermer As System.Windows.Forms.Button

End Class
