Imports System.Reflection
Imports System.Threading
Imports App.Versioning
Imports welvitec

' Aides des tests : l'instance par défaut de Form1 (celle que le programme ouvre et que
' BettingEngine lit), ses membres privés, et les fenêtres modales qu'un appel ouvre.
Module Outils
    Private Const Tous As BindingFlags = BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic

    Public ReadOnly Property F As Form1
        Get
            Return My.MyProject.Forms.Form1
        End Get
    End Property

    Public Function Appeler(cible As Object, nom As String, ParamArray args() As Object) As Object
        Return cible.GetType().GetMethod(nom, Tous).Invoke(cible, args)
    End Function

    Public Function Champ(cible As Object, nom As String) As Object
        Return cible.GetType().GetField(nom, Tous).GetValue(cible)
    End Function

    ' Un clic sur le tapis, en proportions de sa taille.
    Public Sub Cliquer(xRel As Double, yRel As Double)
        Dim x = CInt(xRel * F.PicTapis.ClientSize.Width), y = CInt(yRel * F.PicTapis.ClientSize.Height)
        Appeler(F, "PicTapis_MouseClick", F.PicTapis, New MouseEventArgs(MouseButtons.Left, 1, x, y, 0))
    End Sub

    ' Fait tourner la boucle de messages jusqu'à ce que la condition tienne (10 s au plus).
    Public Sub Pomper(condition As Func(Of Boolean))
        Dim fin = Date.Now.AddSeconds(10)
        While Not condition() AndAlso Date.Now < fin
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    ' Lance l'action ; chaque fenêtre modale ouverte pendant ce temps est notée puis fermée : une
    ' boîte de message donne "titre|message" ; une boîte de fichier donne le nom qu'elle propose,
    ' reçoit le fichier et le valide. Après l'action, la boucle tourne jusqu'à avoir vu `attendues`.
    Public Function Modales(action As Action, Optional fichier As String = Nothing, Optional attendues As Integer = 0) As List(Of String)
        Dim vues As New List(Of String)
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Dim minuterie As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler minuterie.Tick,
            Sub()
                For Each boite In Application.OpenForms.Cast(Of Form)().Where(Function(b) b.Modal).ToList()
                    Dim texte = boite.GetType().GetField("msgbox_text", Tous)
                    If texte IsNot Nothing Then
                        vues.Add(boite.Text & "|" & CStr(texte.GetValue(boite)))
                        boite.Close()
                    Else
                        Dim nom = Controles(boite).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                        vues.Add(nom.Text)
                        nom.Text = fichier
                        Controles(boite).OfType(Of Button)().First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
                    End If
                Next
            End Sub
        minuterie.Start()
        Try
            action()
            Pomper(Function() vues.Count >= attendues)
        Finally
            minuterie.Dispose()
        End Try
        Return vues
    End Function

    Private Function Controles(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(Controles(c)))
    End Function
End Module

' Chaque test part d'un état propre : nouvelle instance par défaut de Form1, moteur et règles vidés.
Public MustInherit Class EtatPropre
    Protected Sub New()
        My.MyProject.Forms.Form1 = Nothing
        Assert.NotNull(F) ' la nouvelle instance remet nbTableauPlein et ecartJeuDemande par ses réglages
        Form1.miseCumulee = 0
        Form1.ecartJeuEnCours = 0
        BettingEngine.PlayedNumbers.Clear()
        BettingEngine.NumberAssociations.Clear()
        BettingEngine.CurrentNumbers = {-1}
        BettingEngine.CurrentStake = 1
        RouletteRules.DicoStats.Clear()
        RouletteRules.DicoStatsBlackliste.Clear()
        RouletteRules.HistoriqueChronologique.Clear()
        RouletteRules.ActuelsEcarts.Clear()
        RouletteRules.PalierActuel.Clear()
        RouletteRules.TotalPertes.Clear()
        RouletteRules.DerniereMiseJouee.Clear()
    End Sub
End Class
