''' <summary>
''' Board tests: each starts the main window and begins a confirmed 3x2 game with series L. Tiles
''' are clicked by raising their OnClick, so Case_Click runs as it would for a mouse click. The
''' tests check visible faces, the turn counter, the pair indices, the scores file and the best-time
''' colours.
''' </summary>
Public Class TestsTableau
    Inherits Aide

    ' Nouvelle partie de 3x2 avec les images de la série L, confirmée par le joueur
    Private Sub NouvellePartie()
        Principal.LstLargeur.Text = "3"
        Principal.LstHauteur.Text = "2"
        ' Index 1 of the image list is series "L", which the tile codes and the ini entry then
        ' show.
        Principal.LstImg.SelectedIndex = 1
        Repondre(DialogResult.Yes)
        Principal.BtnNouvelle.PerformClick()
    End Sub

    Private Sub Cliquer(i As Integer)
        Declencher(Grille(i), "OnClick")
    End Sub

    Private Sub AttendreTemporisation()
        Dim Debut As Date = Now
        ' Pumps messages so the timer can fire and turn the pair back. The loop stops once the
        ' timer has disabled itself, or after 5 seconds.
        While Tableau.Temporisation.Enabled AndAlso (Now - Debut).TotalSeconds < 5
            Application.DoEvents()
        End While
    End Sub

    <Fact>
    Public Sub NouvellePartieDistribueChaqueImageDeuxFoisFaceCachee()
        Demarrer()
        NouvellePartie()

        Assert.Equal(6, Grille.Length)
        Assert.All(Img, Sub(Ch) Assert.StartsWith("XL", Ch))
        Assert.All(Img.GroupBy(Function(Ch) Ch), Sub(Groupe) Assert.Equal(2, Groupe.Count()))
        Assert.All(Enumerable.Range(0, 6), Sub(i) Assert.False(FaceVisible(i)))
        Assert.True(Tableau.Visible)
        Assert.True(Principal.Chrono.Enabled)
        Assert.Equal("0", Principal.NombreCases.Text)
        Principal.Close()
        Assert.Equal({"3", "2", "L"}, {Ini("Largeur"), Ini("Hauteur"), Ini("Images")})
    End Sub

    <Fact>
    Public Sub UnePaireResteVisibleUneErreurSeRetourne()
        Demarrer()
        NouvellePartie()
        ' b is the partner of tile 0, and c is a tile that is neither 0 nor b: 1, or 2 when b is
        ' 1.
        Dim a As Integer = 0, b As Integer = Array.LastIndexOf(Img, Img(0)), c As Integer = If(b = 1, 2, 1)

        Cliquer(a)
        ' The repeated click on the first tile is ignored, and the click on b comes while the
        ' timer runs, so only two turns are counted.
        Cliquer(a)
        Cliquer(c)
        Cliquer(b)
        Assert.Equal("2", Principal.NombreCases.Text)
        Assert.True(FaceVisible(a) And FaceVisible(c) And Not FaceVisible(b))
        AttendreTemporisation()
        Assert.False(FaceVisible(a) Or FaceVisible(c))

        Cliquer(a)
        Cliquer(b)
        ' The third click hits a now matched tile and is ignored.
        Cliquer(a)
        Assert.Equal("4", Principal.NombreCases.Text)
        Assert.True(FaceVisible(a) And FaceVisible(b))
        Assert.False(Tableau.Temporisation.Enabled)
        Assert.Equal({-1, -1}, {Case1, Case2})
        Assert.Equal(2, Img.Count(Function(Ch) Not Ch.StartsWith("X")))
    End Sub

    ''' <summary>
    ''' Clicks every pair, starting from the first hidden tile. LastIndexOf finds that tile's
    ''' partner, which lies later because every earlier tile is already matched. Before the last
    ''' pair, ValChrono is set to the wanted time and the title of the scores box is captured.
    ''' </summary>
    Private Function JouerJusquAuBout(Secondes As Integer) As String
        NouvellePartie()
        Dim Titre As String = Nothing
        For i As Integer = 0 To Img.Length - 1
            If Img(i).StartsWith("X") Then
                If Img.Count(Function(Ch) Ch.StartsWith("X")) = 2 Then
                    ValChrono = Secondes
                    Repondre(Sub(Modale) Titre = Modale.Text)
                End If
                Cliquer(i)
                Cliquer(Array.LastIndexOf(Img, Img(i)))
            End If
        Next i
        Return Titre
    End Function

    <Fact>
    Public Sub LaFinDePartieClasseLeScoreParmiLesDixMeilleurs()
        Demarrer()

        Assert.Equal("3x2 - Meilleurs scores", JouerJusquAuBout(30))
        Assert.Equal("Fin", Termine)
        Assert.False(Principal.Chrono.Enabled)
        Assert.False(Principal.BtnPause.Enabled)
        ' Six tiles played perfectly give 6 turns, and the new line gets nine empty slots.
        Assert.Equal("3x2,30,6,L" & Replace(Space(9), " ", ",0,0,0"), My.Computer.FileSystem.ReadAllText(FichScores))

        JouerJusquAuBout(20)
        ' 20 s is faster than 30 s, so it takes the first slot and the best time becomes "00:20".
        Assert.Equal("3x2,20,6,L,30,6,L" & Replace(Space(8), " ", ",0,0,0"), My.Computer.FileSystem.ReadAllText(FichScores))
        Assert.Equal("00:20", Principal.MeilleurTemps.Text)
    End Sub

    <Fact>
    Public Sub LeMeilleurTempsPasseAOrangePuisRougeAuDixieme()
        ' Ten scores of 2 to 11 seconds fill every slot of the 3x2 line.
        My.Computer.FileSystem.WriteAllText(FichScores, "3x2," & Join(Enumerable.Range(2, 10).Select(Function(t) t & ",6,L").ToArray(), ","), False)
        Demarrer()
        NouvellePartie()

        Dim Couleurs As New List(Of Color)
        For t As Integer = 1 To 11
            ' Each tick adds one second. At 1 s the best time is green, from 2 s (equal to the
            ' best) to 10 s it is orange, and at 11 s, the tenth time, it turns red.
            Declencher(Principal.Chrono, "OnTick")
            Couleurs.Add(Principal.MeilleurTemps.ForeColor)
        Next t

        Assert.Equal("00:11", Principal.Chronometre.Text)
        Assert.Equal(Color.Green, Couleurs(0))
        Assert.Equal(Color.Orange, Couleurs(1))
        Assert.Equal(Color.Orange, Couleurs(9))
        Assert.Equal(Color.Red, Couleurs(10))
    End Sub

End Class
