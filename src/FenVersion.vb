' Settings window: it shows the product name and version, fills the language list, then mirrors
' the ini settings into the controls. Each control change is written straight back to the ini, and
' a language change re-translates the labels at once. The default button resets the ini and
' re-reads it into the controls.
Option Strict On
Option Explicit On

Friend Class FenVersion

    '-------------------------------------------------------------
    ' chargement de la fenêtre
    '-------------------------------------------------------------
    Private Sub FenVersion_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        LblVersion.Text = My.Application.Info.ProductName & " " & My.Application.Info.Version.ToString
        LectureListeLangages(LstLangues)
        AffParametres()
    End Sub

    '-------------------------------------------------------------
    ' affichage des paramètres de l'ini
    '-------------------------------------------------------------
    Private Sub AffParametres()
        LstLangues.Text = RenvoieNomLangage(NumLangage)
        ' AndAlso keeps CBool from being applied to the "Cacher" value.
        ChkInfoBulles.Checked = LitInit("InfoBulles") <> "Cacher" AndAlso CBool(LitInit("InfoBulles"))
        ChkDemarrage.Checked = LitInit("Démarrage") = "VersionDem"
        ' Assigning Checked above raises CheckedChanged whenever the state changes, which writes
        ' the value back through EcritInit.
        MajLibelles()
    End Sub

    '-------------------------------------------------------------
    ' Libellés traduits
    '-------------------------------------------------------------
    Private Sub MajLibelles()
        Me.Text = TxtMsg("TitreVersion")
        LblLangue.Text = TxtMsg("Langue")
        ChkInfoBulles.Text = TxtMsg("InfoBulles")
        ChkDemarrage.Text = TxtMsg("Démarrage")
        BtnDefaut.Text = TxtMsg("Défaut")
        BtnFermer.Text = TxtMsg("Fermer")
    End Sub

    Private Sub LstLangues_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LstLangues.SelectedIndexChanged
        ' The language number is updated before MajLibelles so that TxtMsg already uses the newly
        ' chosen language.
        ReperageNumLangage(LstLangues.Text)
        MajLibelles()
    End Sub

    Private Sub ChkInfoBulles_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ChkInfoBulles.CheckedChanged
        EcritInit("InfoBulles", ChkInfoBulles.Checked.ToString)
    End Sub

    Private Sub ChkDemarrage_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ChkDemarrage.CheckedChanged
        If ChkDemarrage.Checked Then
            EcritInit("Démarrage", "VersionDem")
        Else
            EcritInit("Démarrage", "Normal")
        End If
    End Sub

    Private Sub BtnDefaut_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnDefaut.Click
        ParametresValeursDefaut()
        ' NumLangage is reloaded from the reset ini before AffParametres, so the language list and
        ' labels follow the default language.
        NumLangage = CInt(LitInit("Langage"))
        AffParametres()
    End Sub

End Class
