''' <summary>
''' Tests for the main window, each run in a fresh copy of the data files made by Aide. Some tests
''' start from a written in-progress game file, others from a prepared scores file. They then drive
''' buttons, lists and dialogs and check the form state, the board and, after Close, the ini values
''' read back from disk. Modal boxes are answered by Repondre, which must be armed before the click
''' that opens them.
''' </summary>
Public Class TestsPrincipal
    Inherits Aide

    ' Partie de 4x4 interrompue : une paire trouvée, la case 2 attend sa paire
    Private Shared ReadOnly Cases As String() = Enumerable.Range(0, 16).Select(Function(i) If(i < 2, "V", "X") & "L000" & (i \ 2 + 1)).ToArray()
    ''' <summary>
    ''' The in-progress file lists an empty line, 75 s elapsed, 9 tiles turned, series "L" and Case1
    ''' = 2, then the 16 codes. Indices 0 and 1 are "VL0001", while 2 and 3 are "XL0002". The final
    ''' line break is part of the exact text that quitting must write back.
    ''' </summary>
    Private Shared ReadOnly PartieEnCours As String = Join({"", "75", "9", "L", "2"}.Concat(Cases).ToArray(), vbCrLf) & vbCrLf

    Private Sub DemarrerPartieEnCours()
        My.Computer.FileSystem.WriteAllText(FichEnCours, PartieEnCours, False)
        Demarrer()
    End Sub

    <Fact>
    Public Sub LeDemarrageRestaureLaPartieInterrompueALArret()
        DemarrerPartieEnCours()

        ' The 75 seconds read from the file are shown as "01:15".
        Assert.Equal("01:15", Principal.Chronometre.Text)
        Assert.Equal("9", Principal.NombreCases.Text)
        Assert.Equal(Cases, Img)
        ' Tiles 0 and 1 are matched and tile 2 is the waiting first tile, so only tile 3 shows its
        ' back.
        Assert.Equal({True, True, True, False}, Enumerable.Range(0, 4).Select(Function(i) FaceVisible(i)).ToArray())
        Assert.Equal(2, Case1)
        ' A restored game starts paused, with the board hidden and the pause button offering to
        ' resume.
        Assert.False(Principal.Chrono.Enabled)
        Assert.False(Tableau.Visible)
        Assert.True(Principal.BtnPause.Enabled)
        Assert.Equal("Reprise", Principal.BtnPause.Text)
        Assert.Equal("Chronomètre", Principal.LblChrono.Text)
    End Sub

    <Fact>
    Public Sub UnePartieFinieLaissePauseInactiveEtAfficheLeMeilleurTemps()
        ' Without an in-progress game, the best time comes from the 4x4 line, 65 s shown as
        ' "01:05", not from the 3x2 line's 50 s.
        My.Computer.FileSystem.WriteAllText(FichScores, "3x2,50,8,L" & Replace(Space(9), " ", ",0,0,0") & vbCrLf & "4x4,65,20,D" & Replace(Space(9), " ", ",0,0,0"), False)
        Demarrer()

        Assert.False(Principal.BtnPause.Enabled)
        Assert.Equal("01:05", Principal.MeilleurTemps.Text)
    End Sub

    <Fact>
    Public Sub PauseCacheLePlateauEtArreteLeChronoRepriseLesRelance()
        DemarrerPartieEnCours()

        ' The first click shows the board and starts the chrono; the second hides it and stops the
        ' chrono again.
        Principal.BtnPause.PerformClick()
        Assert.True(Tableau.Visible)
        Assert.True(Principal.Chrono.Enabled)
        Assert.Equal("Pause", Principal.BtnPause.Text)

        Principal.BtnPause.PerformClick()
        Assert.False(Tableau.Visible)
        Assert.False(Principal.Chrono.Enabled)
        Assert.Equal("Reprise", Principal.BtnPause.Text)
    End Sub

    <Fact>
    Public Sub ScoresAfficheLesDixMeilleursDeLaTailleDesListes()
        ' The 4x4 line holds two scores: series "D", shown as "Série D", and "*", shown as
        ' "Toutes". The 3x2 score of 12 s must not appear in the 4x4 box.
        My.Computer.FileSystem.WriteAllText(FichScores, "3x2,12,8,L" & Replace(Space(9), " ", ",0,0,0") & vbCrLf & "4x4,65,20,D,80,24,*" & Replace(Space(8), " ", ",0,0,0"), False)
        Demarrer()
        Dim Titre As String = Nothing, Texte As String = Nothing
        ' Repondre is armed before the click because the box is modal and the click does not
        ' return until it closes.
        Repondre(Sub(Modale)
                     Titre = Modale.Text
                     Texte = CStr(Champ(Modale, "msgbox_text"))
                 End Sub)

        Principal.BtnScores.PerformClick()

        Assert.Equal("4x4 - Meilleurs scores", Titre)
        Assert.Contains("01:05", Texte)
        Assert.Contains("Série D", Texte)
        Assert.Contains("01:20", Texte)
        Assert.Contains("Toutes", Texte)
        Assert.DoesNotContain("00:12", Texte)
    End Sub

    <Fact>
    Public Sub RaZVideLesScoresSeulementSiLeJoueurConfirme()
        Dim Scores As String = "4x4,65,20,D" & Replace(Space(9), " ", ",0,0,0")
        My.Computer.FileSystem.WriteAllText(FichScores, Scores, False)
        Demarrer()

        ' Answering No must leave the file unchanged character for character; answering Yes
        ' empties it.
        Repondre(DialogResult.No)
        Principal.BtnRaZ.PerformClick()
        Assert.Equal(Scores, My.Computer.FileSystem.ReadAllText(FichScores))

        Repondre(DialogResult.Yes)
        Principal.BtnRaZ.PerformClick()
        Assert.Equal("", My.Computer.FileSystem.ReadAllText(FichScores))
    End Sub

    <Fact>
    Public Sub LaTailleDesCasesRedisposeLePlateauEtEstGardee()
        Demarrer()

        ' Size index 4 gives 120-pixel tiles, and the index itself, "4", is what the ini keeps.
        Principal.LstCarre.SelectedIndex = 4

        Assert.Equal(120, Carre)
        Assert.Equal(New Size(120, 120), Grille(15).Size)
        ' On the 4x4 board, tile 15 is column 3, row 3, each step being Carre + Separ = 124.
        Assert.Equal(New Point(Separ + 3 * 124, Separ + 3 * 124), Grille(15).Location)
        Assert.Equal(New Size(Separ + 4 * 124, Separ + 4 * 124), Tableau.ClientSize)
        Principal.Close()
        Assert.Equal("4", Ini("Carré"))
    End Sub

    <Fact>
    Public Sub LaDureeDAffichageRegleLaTemporisationEtEstGardee()
        Demarrer()

        Principal.DureeAff.Value = 5
        ' Setting Value does not raise Scroll, so OnScroll is called to run the program's handler.
        ' Value 5 gives a 1500 ms delay, and the ini keeps "5".
        Declencher(Principal.DureeAff, "OnScroll")

        Assert.Equal(1500, Tableau.Temporisation.Interval)
        Principal.Close()
        Assert.Equal("5", Ini("DureeAff"))
    End Sub

    <Fact>
    Public Sub LaCouleurChoisieColoreLePlateauEtEstGardeeEnOle()
        Demarrer()
        Repondre(Sub(Modale)
                     Dim Dialogue As ColorDialog = Principal.ChoixCouleur
                     CType(Champ(Dialogue, "selectedColorPanel"), Panel).BackColor = Color.Red
                     CType(Champ(Dialogue, "okButton"), Button).PerformClick()
                 End Sub)

        Principal.BtnCouleur.PerformClick()

        Assert.Equal(Color.Red.ToArgb(), Tableau.BackColor.ToArgb())
        Principal.Close()
        ' The colour is stored as an OLE value, in which pure red is 255 because of its BGR order.
        Assert.Equal("255", Ini("Couleur"))
    End Sub

    <Fact>
    Public Sub QuitterEnregistreLaPartieQueLeDemarrageSuivantRestaure()
        DemarrerPartieEnCours()
        ' The form is kept in a variable because the Principal property returns a new default
        ' instance once the old one is disposed. Only this reference can show that quitting closed
        ' the window.
        Dim Fen As FenPrincipal = Principal
        ' Both windows are moved so the test can check that quitting saves their current
        ' positions.
        Tableau.Left = 333
        Principal.Left = 55

        Repondre(DialogResult.No)
        Principal.BtnQuitter.PerformClick()
        Assert.True(Principal.Visible)

        Repondre(DialogResult.Yes)
        Principal.BtnQuitter.PerformClick()

        Assert.True(Fen.IsDisposed)
        Assert.Equal(PartieEnCours, My.Computer.FileSystem.ReadAllText(FichEnCours))
        Assert.Equal("333", Ini("FT_PosX"))
        Assert.Equal("55", Ini("FP_PosX"))
    End Sub

    <Fact>
    Public Sub UnClicSurLeFondRameneLePlateauPuisLaFenetrePrincipale()
        DemarrerPartieEnCours()
        ' Pause is clicked to show the board so that it can take the focus.
        Principal.BtnPause.PerformClick()
        Tableau.Activate()
        Application.DoEvents()
        Assert.False(Principal.ContainsFocus)

        ' A left click at (5, 5) on the main form's background must bring the focus back to the
        ' main window.
        Declencher(Principal, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Application.DoEvents()

        Assert.True(Principal.Focused OrElse Principal.ContainsFocus)
    End Sub

End Class
