<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FenPrincipal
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
    Public ToolTip As System.Windows.Forms.ToolTip
    Public WithEvents BtnVersion As System.Windows.Forms.Button
    Public WithEvents BtnPause As System.Windows.Forms.Button
    Public WithEvents BtnScores As System.Windows.Forms.Button
    Public WithEvents BtnQuitter As System.Windows.Forms.Button
    Public WithEvents BtnNouvelle As System.Windows.Forms.Button
    Public WithEvents Chrono As System.Windows.Forms.Timer
    Public WithEvents MeilleurTemps As System.Windows.Forms.Label
    Public WithEvents Chronometre As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FenPrincipal))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnVersion = New System.Windows.Forms.Button()
        Me.BtnPause = New System.Windows.Forms.Button()
        Me.BtnScores = New System.Windows.Forms.Button()
        Me.BtnNouvelle = New System.Windows.Forms.Button()
        Me.BtnQuitter = New System.Windows.Forms.Button()
        Me.Chrono = New System.Windows.Forms.Timer(Me.components)
        Me.MeilleurTemps = New System.Windows.Forms.Label()
        Me.Chronometre = New System.Windows.Forms.Label()
        Me.BtnRaZ = New System.Windows.Forms.Button()
        Me.LstLargeur = New System.Windows.Forms.ComboBox()
        Me.LstHauteur = New System.Windows.Forms.ComboBox()
        Me.LblHauteur = New System.Windows.Forms.Label()
        Me.LblLargeur = New System.Windows.Forms.Label()
        Me.IconeApp = New System.Windows.Forms.PictureBox()
        Me.LstCarre = New System.Windows.Forms.ComboBox()
        Me.LblCarre = New System.Windows.Forms.Label()
        Me.LblImg = New System.Windows.Forms.Label()
        Me.LstImg = New System.Windows.Forms.ComboBox()
        Me.NombreCases = New System.Windows.Forms.Label()
        Me.DureeAff = New System.Windows.Forms.TrackBar()
        Me.LblDuréeAff = New System.Windows.Forms.Label()
        Me.LblChrono = New System.Windows.Forms.Label()
        Me.LblMeilleur = New System.Windows.Forms.Label()
        Me.LblCases = New System.Windows.Forms.Label()
        Me.LblCouleur = New System.Windows.Forms.Label()
        Me.BtnCouleur = New System.Windows.Forms.Button()
        Me.ChoixCouleur = New System.Windows.Forms.ColorDialog()
        CType(Me.IconeApp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DureeAff, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolTip
        '
        Me.ToolTip.IsBalloon = True
        Me.ToolTip.Tag = """"""
        '
        'BtnVersion
        '
        Me.BtnVersion.BackColor = System.Drawing.SystemColors.Control
        Me.BtnVersion.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnVersion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnVersion.Image = CType(resources.GetObject("BtnVersion.Image"), System.Drawing.Image)
        Me.BtnVersion.Location = New System.Drawing.Point(12, 538)
        Me.BtnVersion.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnVersion.Name = "BtnVersion"
        Me.BtnVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtnVersion.Size = New System.Drawing.Size(100, 50)
        Me.BtnVersion.TabIndex = 10
        Me.BtnVersion.TabStop = False
        Me.BtnVersion.UseVisualStyleBackColor = False
        '
        'BtnPause
        '
        Me.BtnPause.BackColor = System.Drawing.SystemColors.Control
        Me.BtnPause.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnPause.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnPause.Location = New System.Drawing.Point(133, 400)
        Me.BtnPause.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnPause.Name = "BtnPause"
        Me.BtnPause.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtnPause.Size = New System.Drawing.Size(100, 50)
        Me.BtnPause.TabIndex = 1
        Me.BtnPause.TabStop = False
        Me.BtnPause.Text = "paus"
        Me.BtnPause.UseVisualStyleBackColor = False
        '
        'BtnScores
        '
        Me.BtnScores.BackColor = System.Drawing.SystemColors.Control
        Me.BtnScores.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnScores.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnScores.Location = New System.Drawing.Point(12, 469)
        Me.BtnScores.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnScores.Name = "BtnScores"
        Me.BtnScores.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtnScores.Size = New System.Drawing.Size(100, 50)
        Me.BtnScores.TabIndex = 6
        Me.BtnScores.TabStop = False
        Me.BtnScores.Text = "score"
        Me.BtnScores.UseVisualStyleBackColor = False
        '
        'BtnNouvelle
        '
        Me.BtnNouvelle.BackColor = System.Drawing.SystemColors.Control
        Me.BtnNouvelle.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnNouvelle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnNouvelle.Location = New System.Drawing.Point(12, 400)
        Me.BtnNouvelle.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnNouvelle.Name = "BtnNouvelle"
        Me.BtnNouvelle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtnNouvelle.Size = New System.Drawing.Size(100, 50)
        Me.BtnNouvelle.TabIndex = 0
        Me.BtnNouvelle.TabStop = False
        Me.BtnNouvelle.Text = "nouv"
        Me.BtnNouvelle.UseVisualStyleBackColor = False
        '
        'BtnQuitter
        '
        Me.BtnQuitter.BackColor = System.Drawing.SystemColors.Control
        Me.BtnQuitter.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnQuitter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnQuitter.Image = CType(resources.GetObject("BtnQuitter.Image"), System.Drawing.Image)
        Me.BtnQuitter.Location = New System.Drawing.Point(133, 538)
        Me.BtnQuitter.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnQuitter.Name = "BtnQuitter"
        Me.BtnQuitter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtnQuitter.Size = New System.Drawing.Size(100, 50)
        Me.BtnQuitter.TabIndex = 11
        Me.BtnQuitter.TabStop = False
        Me.BtnQuitter.UseVisualStyleBackColor = False
        '
        'Chrono
        '
        Me.Chrono.Interval = 1000
        '
        'MeilleurTemps
        '
        Me.MeilleurTemps.BackColor = System.Drawing.SystemColors.Control
        Me.MeilleurTemps.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MeilleurTemps.Cursor = System.Windows.Forms.Cursors.Default
        Me.MeilleurTemps.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MeilleurTemps.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MeilleurTemps.Location = New System.Drawing.Point(63, 95)
        Me.MeilleurTemps.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.MeilleurTemps.Name = "MeilleurTemps"
        Me.MeilleurTemps.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MeilleurTemps.Size = New System.Drawing.Size(120, 33)
        Me.MeilleurTemps.TabIndex = 12
        Me.MeilleurTemps.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Chronometre
        '
        Me.Chronometre.BackColor = System.Drawing.SystemColors.Control
        Me.Chronometre.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Chronometre.Cursor = System.Windows.Forms.Cursors.Default
        Me.Chronometre.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chronometre.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Chronometre.Location = New System.Drawing.Point(63, 35)
        Me.Chronometre.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Chronometre.Name = "Chronometre"
        Me.Chronometre.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Chronometre.Size = New System.Drawing.Size(120, 33)
        Me.Chronometre.TabIndex = 13
        Me.Chronometre.Text = "00:00"
        Me.Chronometre.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'BtnRaZ
        '
        Me.BtnRaZ.BackColor = System.Drawing.SystemColors.Control
        Me.BtnRaZ.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnRaZ.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnRaZ.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnRaZ.Location = New System.Drawing.Point(133, 469)
        Me.BtnRaZ.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnRaZ.Name = "BtnRaZ"
        Me.BtnRaZ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtnRaZ.Size = New System.Drawing.Size(100, 50)
        Me.BtnRaZ.TabIndex = 7
        Me.BtnRaZ.TabStop = False
        Me.BtnRaZ.Text = "raz"
        Me.BtnRaZ.UseVisualStyleBackColor = False
        '
        'LstLargeur
        '
        Me.LstLargeur.FormattingEnabled = True
        Me.LstLargeur.Location = New System.Drawing.Point(13, 355)
        Me.LstLargeur.Name = "LstLargeur"
        Me.LstLargeur.Size = New System.Drawing.Size(60, 24)
        Me.LstLargeur.TabIndex = 31
        '
        'LstHauteur
        '
        Me.LstHauteur.FormattingEnabled = True
        Me.LstHauteur.Location = New System.Drawing.Point(93, 355)
        Me.LstHauteur.Name = "LstHauteur"
        Me.LstHauteur.Size = New System.Drawing.Size(60, 24)
        Me.LstHauteur.TabIndex = 32
        '
        'LblHauteur
        '
        Me.LblHauteur.Location = New System.Drawing.Point(93, 330)
        Me.LblHauteur.Name = "LblHauteur"
        Me.LblHauteur.Size = New System.Drawing.Size(60, 20)
        Me.LblHauteur.TabIndex = 33
        Me.LblHauteur.Text = "haut"
        Me.LblHauteur.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblLargeur
        '
        Me.LblLargeur.Location = New System.Drawing.Point(13, 330)
        Me.LblLargeur.Name = "LblLargeur"
        Me.LblLargeur.Size = New System.Drawing.Size(60, 20)
        Me.LblLargeur.TabIndex = 34
        Me.LblLargeur.Text = "larg"
        Me.LblLargeur.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'IconeApp
        '
        Me.IconeApp.ErrorImage = Nothing
        Me.IconeApp.Image = CType(resources.GetObject("IconeApp.Image"), System.Drawing.Image)
        Me.IconeApp.InitialImage = Nothing
        Me.IconeApp.Location = New System.Drawing.Point(13, 25)
        Me.IconeApp.Margin = New System.Windows.Forms.Padding(4)
        Me.IconeApp.Name = "IconeApp"
        Me.IconeApp.Size = New System.Drawing.Size(32, 32)
        Me.IconeApp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.IconeApp.TabIndex = 30
        Me.IconeApp.TabStop = False
        Me.IconeApp.Visible = False
        '
        'LstCarre
        '
        Me.LstCarre.FormattingEnabled = True
        Me.LstCarre.Location = New System.Drawing.Point(13, 290)
        Me.LstCarre.Name = "LstCarre"
        Me.LstCarre.Size = New System.Drawing.Size(100, 24)
        Me.LstCarre.TabIndex = 35
        '
        'LblCarre
        '
        Me.LblCarre.Location = New System.Drawing.Point(13, 270)
        Me.LblCarre.Name = "LblCarre"
        Me.LblCarre.Size = New System.Drawing.Size(100, 20)
        Me.LblCarre.TabIndex = 36
        Me.LblCarre.Text = "tail"
        Me.LblCarre.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblImg
        '
        Me.LblImg.Location = New System.Drawing.Point(133, 270)
        Me.LblImg.Name = "LblImg"
        Me.LblImg.Size = New System.Drawing.Size(100, 20)
        Me.LblImg.TabIndex = 38
        Me.LblImg.Text = "img"
        Me.LblImg.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LstImg
        '
        Me.LstImg.FormattingEnabled = True
        Me.LstImg.Location = New System.Drawing.Point(133, 290)
        Me.LstImg.Name = "LstImg"
        Me.LstImg.Size = New System.Drawing.Size(100, 24)
        Me.LstImg.TabIndex = 37
        '
        'NombreCases
        '
        Me.NombreCases.BackColor = System.Drawing.SystemColors.Control
        Me.NombreCases.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.NombreCases.Cursor = System.Windows.Forms.Cursors.Default
        Me.NombreCases.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NombreCases.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NombreCases.Location = New System.Drawing.Point(63, 155)
        Me.NombreCases.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.NombreCases.Name = "NombreCases"
        Me.NombreCases.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NombreCases.Size = New System.Drawing.Size(120, 33)
        Me.NombreCases.TabIndex = 39
        Me.NombreCases.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'DureeAff
        '
        Me.DureeAff.LargeChange = 1
        Me.DureeAff.Location = New System.Drawing.Point(15, 215)
        Me.DureeAff.Minimum = 1
        Me.DureeAff.Name = "DureeAff"
        Me.DureeAff.Size = New System.Drawing.Size(214, 56)
        Me.DureeAff.TabIndex = 40
        Me.DureeAff.Value = 1
        '
        'LblDuréeAff
        '
        Me.LblDuréeAff.Location = New System.Drawing.Point(15, 195)
        Me.LblDuréeAff.Name = "LblDuréeAff"
        Me.LblDuréeAff.Size = New System.Drawing.Size(217, 22)
        Me.LblDuréeAff.TabIndex = 41
        Me.LblDuréeAff.Text = "dureeaff"
        Me.LblDuréeAff.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblChrono
        '
        Me.LblChrono.Location = New System.Drawing.Point(13, 15)
        Me.LblChrono.Name = "LblChrono"
        Me.LblChrono.Size = New System.Drawing.Size(220, 20)
        Me.LblChrono.TabIndex = 42
        Me.LblChrono.Text = "chrono"
        Me.LblChrono.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblMeilleur
        '
        Me.LblMeilleur.Location = New System.Drawing.Point(13, 75)
        Me.LblMeilleur.Name = "LblMeilleur"
        Me.LblMeilleur.Size = New System.Drawing.Size(220, 20)
        Me.LblMeilleur.TabIndex = 43
        Me.LblMeilleur.Text = "meilleur"
        Me.LblMeilleur.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblCases
        '
        Me.LblCases.Location = New System.Drawing.Point(13, 135)
        Me.LblCases.Name = "LblCases"
        Me.LblCases.Size = New System.Drawing.Size(220, 20)
        Me.LblCases.TabIndex = 44
        Me.LblCases.Text = "cases"
        Me.LblCases.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblCouleur
        '
        Me.LblCouleur.Location = New System.Drawing.Point(173, 330)
        Me.LblCouleur.Name = "LblCouleur"
        Me.LblCouleur.Size = New System.Drawing.Size(60, 20)
        Me.LblCouleur.TabIndex = 45
        Me.LblCouleur.Text = "coul"
        Me.LblCouleur.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'BtnCouleur
        '
        Me.BtnCouleur.Location = New System.Drawing.Point(173, 355)
        Me.BtnCouleur.Name = "BtnCouleur"
        Me.BtnCouleur.Size = New System.Drawing.Size(60, 24)
        Me.BtnCouleur.TabIndex = 46
        Me.BtnCouleur.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BtnCouleur.UseVisualStyleBackColor = True
        '
        'ChoixCouleur
        '
        Me.ChoixCouleur.AnyColor = True
        Me.ChoixCouleur.FullOpen = True
        '
        'FenPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.BtnRaZ
        Me.ClientSize = New System.Drawing.Size(246, 602)
        Me.Controls.Add(Me.BtnCouleur)
        Me.Controls.Add(Me.LblCouleur)
        Me.Controls.Add(Me.LblCases)
        Me.Controls.Add(Me.LblMeilleur)
        Me.Controls.Add(Me.LblChrono)
        Me.Controls.Add(Me.LblDuréeAff)
        Me.Controls.Add(Me.BtnNouvelle)
        Me.Controls.Add(Me.BtnPause)
        Me.Controls.Add(Me.DureeAff)
        Me.Controls.Add(Me.NombreCases)
        Me.Controls.Add(Me.LblImg)
        Me.Controls.Add(Me.LstImg)
        Me.Controls.Add(Me.LblCarre)
        Me.Controls.Add(Me.LstCarre)
        Me.Controls.Add(Me.LblLargeur)
        Me.Controls.Add(Me.LblHauteur)
        Me.Controls.Add(Me.LstHauteur)
        Me.Controls.Add(Me.LstLargeur)
        Me.Controls.Add(Me.IconeApp)
        Me.Controls.Add(Me.BtnVersion)
        Me.Controls.Add(Me.BtnRaZ)
        Me.Controls.Add(Me.BtnScores)
        Me.Controls.Add(Me.BtnQuitter)
        Me.Controls.Add(Me.MeilleurTemps)
        Me.Controls.Add(Me.Chronometre)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 23)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FenPrincipal"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = """"""
        Me.Text = "MemoPat"
        CType(Me.IconeApp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DureeAff, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents BtnRaZ As System.Windows.Forms.Button
    Friend WithEvents LstLargeur As System.Windows.Forms.ComboBox
    Friend WithEvents LstHauteur As System.Windows.Forms.ComboBox
    Friend WithEvents LblHauteur As System.Windows.Forms.Label
    Friend WithEvents LblLargeur As System.Windows.Forms.Label
    Friend WithEvents IconeApp As System.Windows.Forms.PictureBox
    Friend WithEvents LstCarre As System.Windows.Forms.ComboBox
    Friend WithEvents LblCarre As System.Windows.Forms.Label
    Friend WithEvents LblImg As System.Windows.Forms.Label
    Friend WithEvents LstImg As System.Windows.Forms.ComboBox
    Public WithEvents NombreCases As System.Windows.Forms.Label
    Friend WithEvents DureeAff As System.Windows.Forms.TrackBar
    Friend WithEvents LblDuréeAff As System.Windows.Forms.Label
    Friend WithEvents LblChrono As System.Windows.Forms.Label
    Friend WithEvents LblMeilleur As System.Windows.Forms.Label
    Friend WithEvents LblCases As System.Windows.Forms.Label
    Friend WithEvents LblCouleur As System.Windows.Forms.Label
    Friend WithEvents BtnCouleur As System.Windows.Forms.Button
    Friend WithEvents ChoixCouleur As System.Windows.Forms.ColorDialog

End Class
