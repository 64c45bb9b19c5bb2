''' <summary>
''' Tests for the settings window opened from the main window. The modal window is answered by code
''' that changes its controls and closes it, then the main window's labels or tooltips and the ini
''' are checked.
''' </summary>
Public Class TestsVersion
    Inherits Aide

    <Fact>
    Public Sub ChoisirLAnglaisTraduitLaFenetrePrincipaleEtEstGarde()
        Demarrer()
        Repondre(Sub(Modale)
                     Dim Version As FenVersion = CType(Modale, FenVersion)
                     Version.LstLangues.SelectedItem = "English"
                     Version.BtnFermer.PerformClick()
                 End Sub)

        Principal.BtnVersion.PerformClick()

        Assert.Equal("New game", Principal.BtnNouvelle.Text)
        Principal.Close()
        ' English is stored as language "2".
        Assert.Equal("2", Ini("Langage"))
    End Sub

    <Fact>
    Public Sub LesOptionsSontGardeesEtLesValeursParDefautLesRetablissent()
        Demarrer()
        Repondre(Sub(Modale)
                     Dim Version As FenVersion = CType(Modale, FenVersion)
                     Version.ChkInfoBulles.Checked = False
                     Version.ChkDemarrage.Checked = True
                     Version.BtnFermer.PerformClick()
                 End Sub)
        Principal.BtnVersion.PerformClick()
        Assert.False(Principal.ToolTip.Active)
        Principal.Close()
        ' une ligne vide en fin de fichier, comme la laisse un saut de ligne final
        My.Computer.FileSystem.WriteAllText("MemoPat.ini", vbCrLf, True, Text.Encoding.UTF7)

        Dim Ouverte As Boolean, Bulles As Boolean = True, Lignes As String() = Nothing
        Repondre(Sub(Modale)
                     Dim Version As FenVersion = CType(Modale, FenVersion)
                     Ouverte = True
                     Bulles = Version.ChkInfoBulles.Checked
                     Version.BtnDefaut.PerformClick()
                     Lignes = Split(My.Computer.FileSystem.ReadAllText("MemoPat.ini", Text.Encoding.UTF7), vbCrLf)
                     Version.BtnFermer.PerformClick()
                 End Sub)
        ' With the startup option set, starting the program opens the settings window by itself,
        ' which Ouverte records.
        Demarrer()

        Assert.True(Ouverte)
        Assert.False(Bulles)
        ' After the reset to defaults, every line except the final empty one has equal second and
        ' third tab-separated fields.
        Assert.All(Lignes.Take(Lignes.Length - 1), Sub(Ligne) Assert.Equal(Split(Ligne, vbTab)(2), Split(Ligne, vbTab)(1)))
        Assert.Equal("", Lignes.Last())
        Assert.True(Principal.ToolTip.Active)
    End Sub

End Class
