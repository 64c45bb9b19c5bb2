' Loads two tab-separated text files named after the assembly, a settings file (.ini) and a
' translation table (.lng), and keeps their lines in memory. Settings are read and changed through
' LitInit and EcritInit, and are written back to disk only by SauveIni. Messages are looked up by
' key in the column chosen by NumLangage. InitialisationsDebutApplication must run before any
' other routine, because every lookup reads the arrays it fills.
Imports System.Text

Module Communs

#Region "Déclaration des variables"

    ''' <summary>
    ''' Each ParamInit line holds key, current value, default value and a fourth field, separated by
    ''' tabs. The first ListeMessages line lists the language names by column, and each later line
    ''' holds a key followed by one text per language column.
    ''' </summary>
    Private ParamInit(), ListeMessages() As String
    ''' <summary>
    ''' Column index into the message lines, so 1 selects the first language.
    ''' </summary>
    Public NumLangage As Integer

#End Region

#Region "Lecture du fichier"

    Public Sub InitialisationsDebutApplication()
        Dim NomSoft As String = My.Application.Info.AssemblyName
        Try
            ' A missing or unreadable file shows a message in two languages, then End stops the
            ' whole application.
            ParamInit = Split(My.Computer.FileSystem.ReadAllText(NomSoft & ".ini", Encoding.UTF7), vbNewLine)
        Catch
            MsgBox("Fichier " & NomSoft & ".ini non trouvé !!!" & vbNewLine & vbNewLine & "File " & NomSoft & ".ini not found !!!", vbCritical, "Application - Erreur - Error")
            End
        End Try
        ' Must follow the ini load, since TxtMsg uses this column index for every lookup.
        NumLangage = CInt(LitInit("Langage"))

        Try
            ListeMessages = Split(My.Computer.FileSystem.ReadAllText(NomSoft & ".lng", Encoding.UTF7), vbNewLine)
        Catch
            MsgBox("Fichier " & NomSoft & ".lng non trouvé !!!" & vbNewLine & vbNewLine & "File " & NomSoft & ".lng not found !!!", vbCritical, "Application - Erreur - Error")
            End
        End Try
    End Sub

#End Region

#Region "Initialisation des libellés"

    Public Sub InitialisationsLibellesApplication()
        With FenPrincipal
            .Left = LitInit("FP_PosX")
            .Top = LitInit("FP_PosY")
            ' Any other value is converted implicitly to Boolean, so the stored text must read as
            ' True or False.
            If LitInit("InfoBulles") = "Cacher" Then
                .ToolTip.Active = False
            Else
                .ToolTip.Active = LitInit("InfoBulles")
            End If
            'Boutons
            .ToolTip.SetToolTip(.BtnQuitter, TxtMsg("IB_Quitter"))
            .ToolTip.SetToolTip(.BtnVersion, TxtMsg("IB_Version"))
        End With
    End Sub

#End Region

#Region "Paramètres"

    Public Sub SauvegardeParametresIni()
        EcritInit("Langage", NumLangage.ToString)
        EcritInit("FP_PosX", FenPrincipal.Left.ToString)
        EcritInit("FP_PosY", FenPrincipal.Top.ToString)
        SauveIni()
    End Sub

    Private Sub SauveIni()
        ' Lines are rejoined with vbNewLine, and the file is overwritten because the append flag
        ' is False.
        Dim ch As String = ParamInit(0)
        For i As Integer = 1 To ParamInit.Length - 1
            ch += vbNewLine + ParamInit(i)
        Next
        My.Computer.FileSystem.WriteAllText(My.Application.Info.AssemblyName + ".ini", ch, False)
    End Sub

    Public Function LitInit(Ch As String) As String
        ' The first line whose key matches wins; an absent key yields "Err." instead of an
        ' exception.
        Dim Val As String = "Err."
        Dim LigneEntree As String()
        For i As Integer = 0 To ParamInit.Length - 1
            LigneEntree = Split(ParamInit(i), vbTab)
            If LigneEntree(0) = Ch Then
                Val = LigneEntree(1)
                Exit For
            End If
        Next
        Return Val
    End Function

    Public Sub EcritInit(Ch As String, Valeur As String)
        Dim LigneEntree As String()
        For i As Integer = 0 To ParamInit.Length - 1
            LigneEntree = Split(ParamInit(i), vbTab)
            If LigneEntree(0) = Ch Then
                ' Only the value field is replaced, and the other three are kept. The change stays
                ' in memory until SauveIni runs.
                ParamInit(i) = LigneEntree(0) + vbTab + Valeur + vbTab + LigneEntree(2) + vbTab + LigneEntree(3)
                Exit For
            End If
        Next
    End Sub

    Public Sub ParametresValeursDefaut()
        Dim LigneEntree As String()
        For i As Integer = 0 To ParamInit.Length - 1
            LigneEntree = Split(ParamInit(i), vbTab)
            ' The default in field 2 is copied into the current value field of every line that
            ' has its four fields; a blank line, such as a trailing newline leaves, stays as it is.
            If LigneEntree.Length > 3 Then
                ParamInit(i) = LigneEntree(0) + vbTab + LigneEntree(2) + vbTab + LigneEntree(2) + vbTab + LigneEntree(3)
            End If
        Next
        SauveIni()
    End Sub

#End Region

#Region "Gestion des messages"

    Public Function TxtMsg(Ch As String) As String
        Dim Msg As String = "Err."
        Dim LigneEntree As String()
        ' Starts at 1 to skip the header line of language names.
        For i As Integer = 1 To ListeMessages.Length - 1
            LigneEntree = Split(ListeMessages(i), vbTab)
            If LigneEntree(0) = Ch Then
                ' For example, NumLangage 2 returns the third field, the second language's text.
                Msg = LigneEntree(NumLangage)
                Exit For
            End If
        Next
        Return Msg
    End Function

    Public Sub ReperageNumLangage(Lng As String)
        Dim LigneEntree As String()
        LigneEntree = Split(ListeMessages(0), vbTab)
        ' The last matching column wins, and a name that is not found leaves NumLangage unchanged.
        For i As Integer = 1 To LigneEntree.Length - 1
            If LigneEntree(i) = Lng Then
                NumLangage = i
            End If
        Next
    End Sub

    Public Function RenvoieNomLangage(Num As Integer) As String
        Dim LigneEntree As String()
        LigneEntree = Split(ListeMessages(0), vbTab)
        Return LigneEntree(Num)
    End Function

    Public Sub LectureListeLangages(Liste As ComboBox)
        Dim LigneEntree As String()
        LigneEntree = Split(ListeMessages(0), vbTab)
        Liste.Items.Clear()
        ' Items follow column order, so a combo index plus 1 equals the matching NumLangage.
        For i As Integer = 1 To LigneEntree.Length - 1
            Liste.Items.Add(LigneEntree(i))
        Next
    End Sub

#End Region

End Module
