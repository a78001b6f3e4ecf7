Imports System.IO
Imports App.Versioning
Imports welvitec

''' <summary>
''' Inherits EtatPropre, whose constructor xUnit runs before each test because it builds a new
''' instance per test. Every test therefore starts with a fresh default Form1 and emptied engine and
''' rule tables. Private handlers are invoked by reflection through Appeler.
''' </summary>
Public Class Form1Tests
    Inherits EtatPropre

    <Fact>
    Public Sub LeDemarrageOuvreLInstanceParDefautDeForm1()
        Dim appli As New My.MyApplication()
        ' OnCreateMainForm must install the default instance as MainForm. Assert.Same proves that
        ' the started form is the very object F returns, which is the one BettingEngine reads.
        Appeler(appli, "OnCreateMainForm")
        Assert.Same(F, appli.GetType().GetProperty("MainForm", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(appli))

        Appeler(F, "InitialiserGrilleCustom")
        ' Expects 37 rows holding "0" through "36" in column 0, with the grid's new-row
        ' placeholder filtered out so it is not counted.
        Assert.Equal(Enumerable.Range(0, 37).Select(Function(n) n.ToString()), F.dgvCustom.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(0).Value)))
    End Sub

    <Fact>
    Public Sub LOngletIntroMontreLImageDIntro()
        Assert.Same(F.TabPage4, F.PictureBox1.Parent)
        Assert.Equal(New Size(480, 233), My.Resources.intro_spinlogic.Size)
    End Sub

    <Fact>
    Public Sub UnClicSurLeTapisFaitSortirLeNumero()
        BettingEngine.NumberAssociations(7) = New List(Of Integer) From {1, 2}
        ' A click at 20% of width and 28% of height is expected to land on 7. Its association puts
        ' {1, 2} into PlayedNumbers while play stays in standby.
        Cliquer(0.2, 0.28)

        Assert.StartsWith("→ 07 ROUGE ", CStr(F.lstHistorique.Items(0)))
        Assert.Equal({1, 2}, BettingEngine.PlayedNumbers)
        Assert.Equal("Jeu en standBy...", F.lblnotification.Text)
        ' ArriverTapis holds a non-empty point while feedbackTimer runs. Pumping messages until
        ' the timer stops shows that it is reset to Point.Empty.
        Assert.NotEqual(Point.Empty, Champ(F, "ArriverTapis"))
        Pomper(Function() Not F.feedbackTimer.Enabled)
        Assert.Equal(Point.Empty, Champ(F, "ArriverTapis"))
    End Sub

    <Fact>
    Public Sub LesZonesDuTapis()
        Cliquer(0.05, 0.5)
        Cliquer(0.5, 0.995)
        Assert.Empty(F.lstHistorique.Items)

        Cliquer(0.5, 0.28)  ' colonne 2, rangée 3 : 8
        Cliquer(0.5, 0.05)  ' bandeau du haut : 0
        Cliquer(0.8, 0.985) ' entre 0.98 et 0.99 : dernière rangée, 36
        ' History lists the newest draw first, and 0 prints as "00". The colour is padded to a
        ' fixed width, so each prefix is 11 characters: "VERT" takes two trailing spaces and
        ' "ROUGE" takes one.
        Assert.Equal({"→ 36 ROUGE ", "→ 00 VERT  ", "→ 08 NOIR  "}, F.lstHistorique.Items.Cast(Of String)().Select(Function(l) l.Substring(0, 11)))
    End Sub

    <Fact>
    Public Sub UneSerieAttendLEcartPuisMiseJusquAuGain()
        BettingEngine.NumberAssociations(10) = New List(Of Integer) From {20, 21}
        BettingEngine.NumberAssociations(11) = New List(Of Integer) From {22, 23}
        Dim signal = Sub(n As Integer) Appeler(F, "SignalArrivage", n)

        signal(10)
        Assert.Equal("Jeu en standBy...", F.lblnotification.Text)
        signal(11)
        ' Trace: 10 brings {20, 21} and only standby. 11 adds {22, 23} and starts the gap count at
        ' 1. 12 raises it to 2, and play still begins only at the next draw.
        Assert.Equal("Ecart de jeu en cours n°1", F.lblnotification.Text)
        signal(12)
        Assert.Equal("Ecart de jeu en cours n°2", F.lblnotification.Text)
        Assert.False(F.jeuEnCours)

        signal(13)
        Assert.True(F.jeuEnCours)
        ' With four numbers played at stake 1, the cumulated stake is 4 after the first spin and 8
        ' after the second.
        Assert.Equal("4", F.lblMiseCumulée.Text)
        signal(14)
        Assert.Equal("8", F.lblMiseCumulée.Text)
        Assert.Equal({20, 21, 22, 23}, F.listBoxAlertes.Items.Cast(Of Integer)())

        ' Drawing 21, a played number, opens one win box and removes 21 from the played set. It
        ' also ends the game, sets the cumulated label back to 1 and restarts the gap count at 1.
        Dim vues = Modales(Sub() signal(21))
        Assert.Equal("Won|Winnant:21" & vbNewLine & "Nouveau jeu demandé", vues.Single())
        Assert.Equal({20, 22, 23}, BettingEngine.PlayedNumbers)
        Assert.False(F.jeuEnCours)
        Assert.Equal("1", F.lblMiseCumulée.Text)
        Assert.Equal("Ecart de jeu en cours n°1", F.lblnotification.Text)
    End Sub

    <Fact>
    Public Sub LeMaximumDeNumerosBorneLesNumerosAjoutes()
        F.nrcMaxNumeros.Value = 7
        BettingEngine.NumberAssociations(1) = Enumerable.Range(2, 11).ToList()
        Appeler(F, "SignalArrivage", 1)
        ' With the maximum set to 7, the eleven associated numbers 2 to 12 are cut to their first
        ' seven, 2 to 8.
        Assert.Equal(Enumerable.Range(2, 7), BettingEngine.PlayedNumbers)
    End Sub

    <Fact>
    Public Sub LaMiseCouvreLesPertesCumulees()
        Assert.Equal(1, BettingEngine.ComputeStake(1, 4, 0, 36))
        Assert.Equal(2, BettingEngine.ComputeStake(1, 4, 32, 36))
        ' The label reads 12, which matches 1 × 4 + 2 × 4 from the two stakes computed above.
        Assert.Equal("12", F.lblMiseCumulée.Text)
    End Sub

    <Fact>
    Public Sub LaRemiseAZeroVideLeJeu()
        BettingEngine.NumberAssociations(10) = New List(Of Integer) From {20, 21, 22, 23}
        Appeler(F, "SignalArrivage", 10)
        F.jeuEnCours = True
        Form1.miseCumulee = 4

        ' Whatever state was set before, the reset clears played numbers and alerts, zeroes
        ' miseCumulee, shows 1 as the cumulated stake and ends the game.
        Appeler(F, "btnRaz_Click", Nothing, EventArgs.Empty)
        Assert.Empty(BettingEngine.PlayedNumbers)
        Assert.Empty(F.listBoxAlertes.Items)
        Assert.Equal(0, Form1.miseCumulee)
        Assert.Equal("1", F.lblMiseCumulée.Text)
        Assert.False(F.jeuEnCours)
    End Sub

    <Fact>
    Public Sub LeRejeuLitLesNumerosDUnFichier()
        Dim fichier = Path.GetTempFileName()
        ' The file mixes line-break, comma, semicolon, space and tab separators, plus a
        ' non-numeric "x". The expected outcome is three numbers sent, listed newest first as 09,
        ' 08, 07.
        File.WriteAllText(fichier, "7" & vbCrLf & "8,x;9 10" & vbTab & "11")
        F.nrcTempo.Value = 300

        ' Modales keeps pumping until two views are seen: the file dialog's proposed name and the
        ' completion box.
        Dim vues = Modales(Sub() Appeler(F, "btnChargerFichier_Click", Nothing, EventArgs.Empty), fichier, 2)
        Assert.Equal("Calcul terminé|Jeu automatique terminé (Numbers sent:3)", vues.Last())
        Assert.Equal({"→ 09", "→ 08", "→ 07"}, F.lstHistorique.Items.Cast(Of String)().Select(Function(l) l.Substring(0, 4)))
    End Sub

    <Fact>
    Public Sub LaGrilleRemplaceLaStrategie()
        Appeler(F, "InitialiserGrilleCustom")
        ' The empty item between the commas is skipped, giving {1, 2}, and validation writes all
        ' 37 numbers into NumberAssociations.
        F.dgvCustom.Rows(5).Cells(1).Value = "1,,2"
        Dim vues = Modales(Sub() Appeler(F, "btnValiderCustom_Click", Nothing, EventArgs.Empty))
        Assert.Equal("Succès|Stratégie validée avec succès !", vues.Single())
        Assert.Equal(37, BettingEngine.NumberAssociations.Count)
        Assert.Equal({1, 2}, BettingEngine.NumberAssociations(5))
    End Sub

    <Fact>
    Public Sub UnNumeroInvalideGardeLaStrategieActive()
        Appeler(F, "InitialiserGrilleCustom")
        BettingEngine.NumberAssociations(3) = New List(Of Integer) From {4}
        F.dgvCustom.Rows(5).Cells(1).Value = "1,40"
        Dim vues = Modales(Sub() Appeler(F, "btnValiderCustom_Click", Nothing, EventArgs.Empty))
        F.dgvCustom.Rows(5).Cells(1).Value = ""
        F.dgvCustom.Rows(6).Cells(0).Value = "37"
        vues.AddRange(Modales(Sub() Appeler(F, "btnValiderCustom_Click", Nothing, EventArgs.Empty)))

        ' A value of 40 in row 5 and a grid key of 37 each fail with their own message. The
        ' earlier key 3 survives both attempts, so a failed validation leaves the active strategy
        ' untouched.
        Assert.Equal({"Erreur stratégique|Numéro invalide détecté : 40 pour le numéro 5.", "Erreur stratégique|Numéro invalide détecté : 37."}, vues)
        Assert.Equal({3}, BettingEngine.NumberAssociations.Keys)
    End Sub

    <Fact>
    Public Sub LaSauvegardeEcritLEntetePuisUneLigneParNumero()
        Dim fichier = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".txt")
        Appeler(F, "InitialiserGrilleCustom")
        F.dgvCustom.Rows(5).Cells(1).Value = "1,2"

        Dim vues = Modales(Sub() Appeler(F, "btnSauvegarder_Click", Nothing, EventArgs.Empty), fichier)
        ' The save dialog first proposes its default name. The file then holds one header line
        ' plus one "n=" line per number 0 to 36, 38 lines in all, with number 5 on the seventh
        ' line.
        Assert.Equal({"Mon_Jeu_La_Roulette_Num.txt", "Sauvegarde terminée|Stratégie sauvegardée avec succès !"}, vues)
        Dim lignes = File.ReadAllLines(fichier)
        Assert.Equal(38, lignes.Length)
        Assert.Equal({"#StrategieTapisCustom=", "0=", "1="}, lignes.Take(3))
        Assert.Equal("5=1,2", lignes(6))
    End Sub

    <Fact>
    Public Sub UneStrategieSauvegardeeSeRecharge()
        Dim fichier = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".txt")
        Appeler(F, "InitialiserGrilleCustom")
        F.txtNomStrategie.Text = "Test"
        F.dgvCustom.Rows(5).Cells(1).Value = "1,2"
        Modales(Sub() Appeler(F, "btnSauvegarder_Click", Nothing, EventArgs.Empty), fichier)
        F.txtNomStrategie.Text = ""
        F.dgvCustom.Rows(5).Cells(1).Value = ""
        BettingEngine.NumberAssociations.Clear()

        Dim vues = Modales(Sub() Appeler(F, "btnCharger_Click", Nothing, EventArgs.Empty), fichier)
        Assert.Equal("Chargement terminé|Stratégie chargée avec succès !", vues.Last())
        Assert.Equal("Test", F.txtNomStrategie.Text)
        Assert.Equal("1,2", F.dgvCustom.Rows(5).Cells(1).Value)
        Assert.Equal({1, 2}, BettingEngine.NumberAssociations(5))
    End Sub

    <Fact>
    Public Sub UnFichierVideNeChangeRien()
        Dim fichier = Path.GetTempFileName()
        Appeler(F, "InitialiserGrilleCustom")
        F.txtNomStrategie.Text = "Actuelle"
        F.dgvCustom.Rows(5).Cells(1).Value = "1"
        BettingEngine.NumberAssociations(5) = New List(Of Integer) From {1}

        Dim vues = Modales(Sub() Appeler(F, "btnCharger_Click", Nothing, EventArgs.Empty), fichier)
        ' An empty file yields only the file-dialog view with no success box, and it leaves the
        ' name, grid and engine as they were.
        Assert.Equal(1, vues.Count)
        Assert.Equal("Actuelle", F.txtNomStrategie.Text)
        Assert.Equal("1", F.dgvCustom.Rows(5).Cells(1).Value)
        Assert.Equal({1}, BettingEngine.NumberAssociations(5))
    End Sub

    <Fact>
    Public Sub LaGrilleDonneLesAssociationsDuMoteur()
        Appeler(F, "InitialiserGrilleCustom")
        F.dgvCustom.Rows(5).Cells(1).Value = "1, 2;40"
        ' LoadAssociationsFromGrid reads the grid directly and drops the out-of-range 40 without
        ' any error, unlike the validate button. It accepts comma, space and semicolon separators
        ' and still fills all 37 keys, with blank rows giving empty lists.
        BettingEngine.LoadAssociationsFromGrid()
        Assert.Equal(37, BettingEngine.NumberAssociations.Count)
        Assert.Equal({1, 2}, BettingEngine.NumberAssociations(5))
        Assert.Empty(BettingEngine.NumberAssociations(0))
    End Sub
End Class
