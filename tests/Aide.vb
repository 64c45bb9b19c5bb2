Imports System.Reflection

''' <summary>
''' Lance le programme comme le fait My.MyApplication, dans un dossier de travail qui tient une copie
''' des fichiers de données, et répond aux boîtes modales à la place du joueur.
''' </summary>
<Collection("MemoPat")>
Public MustInherit Class Aide
    Implements IDisposable

    Protected Sub New()
        Dim Dossier As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        My.Computer.FileSystem.CopyDirectory(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Images"), IO.Path.Combine(Dossier, "Images"))
        For Each Fich As String In {"MemoPat.ini", "MemoPat.lng", "MemoPat.jpg", "MemoPat.sco", "MemoPat.dat"}
            IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Fich), IO.Path.Combine(Dossier, Fich))
        Next
        Environment.CurrentDirectory = Dossier
        ' l'état du module MemoPat au lancement d'un nouveau processus
        Init = True : Case1 = -1 : Case2 = -1 : ValChrono = 0 : NbrCases = 0
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each Fen As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not Fen.IsDisposed Then Fen.Close()
        Next
    End Sub

    Friend ReadOnly Property Principal As FenPrincipal
        Get
            Return My.MyProject.Forms.FenPrincipal
        End Get
    End Property

    Friend ReadOnly Property Tableau As FenTableau
        Get
            Return My.MyProject.Forms.FenTableau
        End Get
    End Property

    Protected Sub Demarrer()
        Principal.Show()
    End Sub

    ' La prochaine fenêtre modale reçoit l'action, puis se ferme si l'action ne l'a pas fait.
    Protected Sub Repondre(Action As Action(Of Form))
        Dim Minuterie As New Timer With {.Interval = 50}
        AddHandler Minuterie.Tick,
            Sub()
                Dim Modale As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(F) F.Modal AndAlso F.Visible)
                If Modale Is Nothing Then Return
                Minuterie.Dispose()
                Try
                    Action(Modale)
                Finally
                    If Modale.Visible Then Modale.DialogResult = DialogResult.Abort
                End Try
            End Sub
        Minuterie.Start()
    End Sub

    Protected Sub Repondre(Reponse As DialogResult)
        Repondre(Sub(Modale) Modale.Controls.OfType(Of Button)().First(Function(Bouton) Bouton.Text = Reponse.ToString()).PerformClick())
    End Sub

    ' Champ privé d'une fenêtre de Mono, tel le texte d'une boîte de MsgBox (msgbox_text)
    Protected Shared Function Champ(Cible As Object, Nom As String) As Object
        Return Cible.GetType().GetField(Nom, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Cible)
    End Function

    ' Déclenche un événement comme le ferait la souris ou le clavier (OnClick, OnScroll, OnTick...)
    Protected Shared Sub Declencher(Cible As Object, Methode As String, Optional Args As EventArgs = Nothing)
        Cible.GetType().GetMethod(Methode, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {If(Args, EventArgs.Empty).GetType()}, Nothing).Invoke(Cible, {If(Args, EventArgs.Empty)})
    End Sub

    Protected Shared Function FaceVisible(i As Integer) As Boolean
        Using Dos As New Bitmap(DosCase)
            Return CType(Grille(i).Image, Bitmap).GetPixel(1, 1) <> Dos.GetPixel(1, 1)
        End Using
    End Function

    ' Relit MemoPat.ini sur le disque avec le lecteur du programme
    Protected Shared Function Ini(Nom As String) As String
        InitialisationsDebutApplication()
        Return LitInit(Nom)
    End Function

End Class
