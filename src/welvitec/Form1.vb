Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Drawing.Imaging
Imports App.Versioning

Namespace welvitec
Public Class Form1


    ''' <summary>
    ''' These fields are Shared, so every Form1 instance sees the same values.
    ''' </summary>
    Public Shared miseCumulee As Integer = 0
    Public Shared nbTableauPlein As Integer = 9
    Public Shared ecartJeuDemande As Integer = 0
    Public Shared ecartJeuEnCours As Integer = 0

    Private licenceValidee As Boolean = False

    ' --- Point d'arrivée sur le tapis ---
    Private ArriverTapis As Point = Point.Empty
    Private avancetapis As Integer = 500   'delai pour animer le tapis


    Private AfficheEtSauv As Boolean = False
    Public lastNumSorti As Integer
    ''' <summary>
    ''' The designer limits nrcMinNumeros to 4..4, so this threshold stays at 4 through the control.
    ''' </summary>
    Public nbDeclenchementDuJeu As Integer = 4
    Public jeuEnCours As Boolean = False


    'animation 
    Private gifImage As Image
    Private frameCount As Integer
    Private currentFrame As Integer = 0
    Private dimension As FrameDimension

    ''' <summary>
    ''' Settings are upgraded before anything else. A failed upgrade only shows a warning and
    ''' startup continues.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Vérifie si le drapeau Upgrade Required est vrai (cela arrive après une mise à jour)
        If My.Settings.UpgradeRequired Then
            Try
                ' Fusionne les anciens paramètres avec les nouveaux
                My.Settings.Upgrade()
                ' Réinitialise le drapeau
                My.Settings.UpgradeRequired = False
                ' Sauvegarde
                My.Settings.Save()

            Catch ex As Exception
                ' En cas d'échec de la migration, affiche une erreur
                MessageBox.Show("Erreur lors de la mise à jour des paramètres : " & ex.Message, "Erreur de Configuration", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If
        PictureBox1.Image = Global.My.Resources.Resources.intro_spinlogic

        If gifImage IsNot Nothing Then
            dimension = FrameDimension.Time
            frameCount = gifImage.GetFrameCount(dimension)

            If frameCount > 1 Then
                PictureBox1.Image = gifImage
                Timer1.Interval = 400
                Timer1.Start()
            Else
                PictureBox1.Image = gifImage ' static même si c’est un gif
            End If
        End If

        Call InitialiserGrilleCustom()

        ' --- INTÉGRATION DU SYSTÈME DE LICENCE (sur Form Load) ---
        Try
            Dim expectedKey As String

            ' Calcule la clé attendue pour cette machine
            expectedKey = ModuleLicence.GenererCle(ModuleLicence.GetHardwareID())


            ' Si la clé stockée ne correspond pas à la clé attendue
            If (My.Settings.licence <> expectedKey) Then
                ' Affiche la boîte de dialogue de demande de clé
                Dim dlg = New FrmDemandeLicence()
                If dlg.ShowDialog() = DialogResult.OK Then
                    ' Vérification finale après validation dans le dialogue
                    If (My.Settings.licence = expectedKey) Then
                        licenceValidee = True
                    Else
                        licenceValidee = False
                        ' Mise à jour du titre pour indiquer la licence invalide
                        Me.Text = My.Application.Info.ProductName & My.Settings.version & " - **LICENCE INVALIDE** - Contactez contact@ralsarix.fr"
                        ' Environment.Exit ends the process at once. Nothing after this line in
                        ' Form1_Load runs.
                        Environment.Exit(0)
                    End If
                Else
                    ' L'utilisateur a annulé, le logiciel ne peut pas continuer
                    licenceValidee = False
                    Environment.Exit(0)
                End If
            Else
                ' La licence est déjà valide
                licenceValidee = True
            End If

            If licenceValidee Then
                ' This second check runs even when the key matched. Only after it passes is
                ' checkLIcence handed to LicenceManager.Initialiser.
                If (Not ModuleLicence.checkLIcence()) Then
                    licenceValidee = False
                    MsgBox("Licence non valide..." & vbCrLf & "Contactez moi pour activer votre licence.", MsgBoxStyle.Information)
                    Me.Close()
                    Environment.Exit(0)
                Else
                    ModuleLicence.LicenceManager.Initialiser(AddressOf ModuleLicence.checkLIcence)
                End If
            End If

            ' ---- ici on affiche la licence trouvée
            If licenceValidee Then Me.Text = My.Application.Info.ProductName & My.Settings.version & " - Licence valide"

        Catch ex As Exception
            ' Gérer les erreurs de licence
            licenceValidee = False
            ' Any exception in the licence block ends the program.
            MsgBox("Erreur de vérification de la licence : ", MsgBoxStyle.Critical)
            Environment.Exit(0)
        End Try

        'Define la position du Form
        CenterToScreen()

        'Message indiquant que le jeu n'est pas démarré
        lblnotification.Font = New Font("Arial", 10, FontStyle.Bold)
        ' This clears the designer placeholder text.
        lblnotification.Text = String.Empty


    End Sub


    ''' <summary>
    ''' This handles one incoming number, from a click or from the file replay. It updates the
    ''' history, the linked numbers, the gap counter and the stake state, in that order.
    ''' </summary>
    Private Sub SignalArrivage(numUtilisateur As Integer)
        lblAffHisto.Visible = False

        AfficherLeNumero(numUtilisateur)

        Dim miseEnCours As Integer = 0

        ' Associated numbers are only added here while no series is running. During a series they
        ' are added in the losing branch instead, after the win check, so a winning number never
        ' feeds its own associations back in.
        If jeuEnCours = False Then
            BettingEngine.AddNumbersFromAssociation(numUtilisateur)
        End If


        ' -- assez de numéros pour déclencher le volet stratégique
        If (BettingEngine.PlayedNumbers.Count >= nbDeclenchementDuJeu) Then

            ' un écart de jeu doit être respecté avant de donner le feu vert 
            ' pour démarrer une série 

            If (ecartJeuEnCours < (ecartJeuDemande - 1)) Then
                ' These early exits skip the final refresh at the end, so the alert list is
                ' refreshed before leaving.
                afficheAlerte(miseEnCours)
                ecartJeuEnCours += 1
                lblnotification.Text = "Ecart de jeu en cours n°" & ecartJeuEnCours
                Exit Sub
            End If

            lblnotification.Text = "Stratégie respectée(" + BettingEngine.PlayedNumbers.Count.ToString() + " numéros choisis)"

            If (jeuEnCours) Then

                ' The series ends on the first spin that RemoveNumber accepts. Any other spin
                ' keeps the series running and increases the stake.
                If (BettingEngine.RemoveNumber(numUtilisateur)) Then
                    ' numéro gagnant : levée de la mise
                    afficheAlerte(miseEnCours)
                    lblnotification.Text = "Gagnant :" & numUtilisateur
                    MessageBox.Show("Winnant:" & numUtilisateur & vbNewLine & "Nouveau jeu demandé", "Won", MessageBoxButtons.OK, MessageBoxIcon.Information)


                    ' fermeture de la mise 
                    miseCumulee = 0
                    lblMiseCumulée.Text = "1"

                    ' on laisse passer un ecart de jeu avant de démarrer un nouveau volet stratégique
                    ecartJeuEnCours = 0

                    If (ecartJeuEnCours < (ecartJeuDemande - 1)) Then
                        jeuEnCours = False
                        afficheAlerte(miseEnCours)
                        ecartJeuEnCours += 1
                        lblnotification.Text = "Ecart de jeu en cours n°" & ecartJeuEnCours
                        Exit Sub
                    End If


                    ' If the win left too few numbers to reach the threshold, the game falls back
                    ' to standby instead of computing a new stake.
                    If (BettingEngine.PlayedNumbers.Count < nbDeclenchementDuJeu) Then
                        ' si le nombre de numeros choisis est trop court pour lancer un nouveau volet strategique
                        jeuEnCours = False
                        lblnotification.Text = "Jeu en standBy..."

                    Else
                        miseEnCours = BettingEngine.ComputeStake(1, BettingEngine.PlayedNumbers.Count, miseCumulee, 36)
                    End If

                Else
                    ' numéro pas gagnant : la mise continue
                    afficheAlerte(miseEnCours)

                    BettingEngine.AddNumbersFromAssociation(numUtilisateur) 'ajout des numéros éventuels dans le volet stratégique 

                    miseEnCours = BettingEngine.ComputeStake(1, BettingEngine.PlayedNumbers.Count, miseCumulee, 36)
                    lblnotification.Text = "Stratégie respectée(" + BettingEngine.PlayedNumbers.Count.ToString() + " numéros choisis) / Mise(s) en cours:" & miseEnCours & Global.Localization.StringTable.CachedText077()

                End If


            Else ' -- jeu pas encore démarré
                jeuEnCours = True
                miseEnCours = BettingEngine.ComputeStake(1, BettingEngine.PlayedNumbers.Count, miseCumulee, 36)
                lblnotification.Text = "Stratégie respectée(" + BettingEngine.PlayedNumbers.Count.ToString() + " numéros choisis) / Mise(s) en cours:" & miseEnCours & Global.Localization.StringTable.CachedText077()
            End If
        Else
            ' si le nombre de numeros choisis est trop court pour lancer un nouveau volet strategique
            jeuEnCours = False
            afficheAlerte(miseEnCours)
            BettingEngine.AddNumbersFromAssociation(numUtilisateur) 'ajout des numéros éventuels dans le volet stratégique 
            lblnotification.Text = "Jeu en standBy..."
        End If
        ' This final refresh shows numbers added after the earlier afficheAlerte calls, as in the
        ' losing and standby branches.
        afficheAlerte(miseEnCours)
    End Sub

    Private Sub afficheAlerte(miseEnCours As Integer)
        listBoxAlertes.Items.Clear()

        For Each num As Integer In BettingEngine.PlayedNumbers
            listBoxAlertes.Items.Add(num)

        Next
    End Sub

    Private Sub PicTapis_Paint(sender As Object, e As PaintEventArgs) Handles PicTapis.Paint
        ' Largeur et hauteur du PictureBox
        Dim w As Integer = PicTapis.ClientSize.Width
        Dim h As Integer = PicTapis.ClientSize.Height

        ' Dessin du cercle pour représenter l’impact de l’arrivée sur le tapis
        If ArriverTapis <> Point.Empty Then
            e.Graphics.SmoothingMode = SmoothingMode.AntiAlias

            'Dessine le cadre (X = 13%, Y = 2%, largeur = 74%, hauteur = 96%)
            Using myPen As New Pen(Color.Cyan, 2)

                Dim zoneRectangle As New Rectangle(
                    CInt(w * 0.13),
                    CInt(h * 0.02),
                    CInt(w * 0.74),
                    CInt(h * 0.96))
                e.Graphics.DrawRectangle(myPen, zoneRectangle)
            End Using

            Dim cercleDiameterMini As Integer = 35 ' Petit cercle mais visible
            Dim centerX As Integer = ArriverTapis.X
            Dim centerY As Integer = ArriverTapis.Y

            'cercle
            Dim cercleRectangle As New Rectangle(
                        centerX - cercleDiameterMini \ 2,
                        centerY - cercleDiameterMini \ 2,
                        cercleDiameterMini,
                        cercleDiameterMini)

            Using brush As New SolidBrush(Color.FromArgb(200, 212, 175, 55)) ' or
                e.Graphics.FillEllipse(brush, cercleRectangle)
            End Using

            Using border As New Pen(Color.White, 2)
                e.Graphics.DrawEllipse(border, cercleRectangle)
            End Using


        End If

    End Sub
    Private Sub PicTapis_MouseClick(sender As Object, e As MouseEventArgs) Handles PicTapis.MouseClick
        Dim w As Double = PicTapis.ClientSize.Width
        Dim h As Double = PicTapis.ClientSize.Height

        ' Convertir la position du clic en proportions (0.0 à 1.0)
        Dim xRel As Double = e.X / w
        Dim yRel As Double = e.Y / h


        'teste si le click est dans la zone du tapis:

        If (xRel < 0.14 Or xRel > 0.86 Or yRel < 0.01 Or yRel > 0.99) Then
            Exit Sub
        End If

        ' -- zone du zéro en haut du tapis
        If (yRel < 0.1) Then
            ' The marker is drawn by PicTapis_Paint and cleared by feedbackTimer 500 ms later.
            ArriverTapis = e.Location
            PicTapis.Invalidate()
            feedbackTimer.Start()
            SignalArrivage(0)
            Exit Sub
        End If
        ArriverTapis = e.Location
        PicTapis.Invalidate()
        feedbackTimer.Start()

        ' Colonne 1, 2 ou 3 ?
        Dim xColNorm As Double = (xRel - 0.14) / 0.72
        Dim xColIndex As Integer = 0
        If xColNorm < 0.333 Then
            xColIndex = 1
        ElseIf xColNorm < 0.666 Then
            xColIndex = 2
        Else
            xColIndex = 3
        End If


        ' Rangée de 1 à 12 ?
        ' This is 0.88 / 12, meaning the 12 rows share the height from 0.10 to 0.98.
        Dim hauteurRangee As Double = 0.07333333333333333 'hauteur relative d'une rangée
        Dim yRowIndex As Integer = CInt(Math.Floor((yRel - 0.1) / hauteurRangee)) ' 0.1 = début de la première rangée
        ' Clicks between 0.98 and 0.99 would give row 12, so the index is clamped to the last row.
        If yRowIndex > 11 Then yRowIndex = 11
        If yRowIndex < 0 Then yRowIndex = 0

        'Calcul du numéro correspondant
        ' N = (Rangée * 3) + Colonne  (Rangées 0 indexées, Colonne 1,2,3)
        Dim numeroSortie As Integer = (yRowIndex * 3) + xColIndex
        lastNumSorti = numeroSortie

        ' ici on teste si une stratégie est à l'écoute de ce numéros
        SignalArrivage(lastNumSorti)

    End Sub

    ''' <summary>
    ''' The timer runs once per click. Stopping it first and resetting the point removes the marker
    ''' on the next paint.
    ''' </summary>
    Private Sub feedbackTimer_Tick(sender As Object, e As EventArgs) Handles feedbackTimer.Tick
        feedbackTimer.Stop()
        ArriverTapis = Point.Empty
        PicTapis.Invalidate()
    End Sub

    Private Sub nrcMinNumeros_ValueChanged(sender As Object, e As EventArgs) Handles nrcMinNumeros.ValueChanged
        ' --fixer le nb de répétitions nécessaires avant le jeu
        nbDeclenchementDuJeu = Convert.ToInt32(nrcMinNumeros.Value)

    End Sub


    Private Sub btnRaz_Click(sender As Object, e As EventArgs) Handles btnRaz.Click
        ' Purge des éventuels numéros sortis... et repart à la case départ
        BettingEngine.PlayedNumbers.Clear()
        listBoxAlertes.Items.Clear()
        lblnotification.Text = "Purge numeros!"
        miseCumulee = 0
        jeuEnCours = False
        lblMiseCumulée.Text = "1"
    End Sub

    Private Sub AfficherLeNumero(numArrive As Integer)
        Dim couleur As String = "NOIR"

        If numArrive = 0 Then
            couleur = "VERT"
        ElseIf RouletteRules.IsNumberInSpot(numArrive, Global.Localization.StringTable.CachedText081()) Then
            couleur = "ROUGE"
        End If

        Dim s = RouletteRules.GetSpotLabel(numArrive, "Liste")
        Dim s2 = RouletteRules.GetSpotLabel(numArrive, "TABLEAU")

        ' Example: 7 becomes "07", so one- and two-digit numbers line up.
        Dim numStr As String = numArrive.ToString().PadLeft(2, "0"c) ' pour aligner 1 à 36
        Dim couleurStr As String = couleur.PadRight(6)
        Dim labelStr As String = s.PadRight(5)

        Dim ligneFormatee As String = $"→ {numStr} {couleurStr} {labelStr} {s2}"

        ' Inserting at index 0 keeps the newest number at the top.
        lstHistorique.Items.Insert(0, ligneFormatee)
    End Sub

    Private Sub nrcMaxNumeros_ValueChanged(sender As Object, e As EventArgs) Handles nrcMaxNumeros.ValueChanged
        ' -- on verifie que toutes les mises ne sont pas gagnées au bout de xxx coups 
        nbTableauPlein = Convert.ToInt32(nrcMaxNumeros.Value)
    End Sub

    Private Sub nrcEcartJeu_ValueChanged(sender As Object, e As EventArgs) Handles nrcEcartJeu.ValueChanged
        ' -- fixer l'écart de jeu demandé avant une série
        ecartJeuDemande = Convert.ToInt32(nrcEcartJeu.Value)
    End Sub

    ''' <summary>
    ''' Await Task.Delay keeps the form responsive between numbers. avancetapis is read on every
    ''' pass, so changing nrcTempo mid-run changes the pace right away.
    ''' </summary>
    Private Async Sub btnChargerFichier_Click(sender As Object, e As EventArgs) Handles btnChargerFichier.Click
        Using openFileDialog As New OpenFileDialog()
            openFileDialog.Title = "Choisir un fichier de numéros à simuler"
            openFileDialog.Filter = "Fichiers texte (*.txt)|*.txt|Tous les fichiers (*.*)|*.*"

            If openFileDialog.ShowDialog() = DialogResult.OK Then
                ' This Try also catches exceptions raised by SignalArrivage during the replay. The
                ' loop stops at the first one.
                Try
                    ' Lire le fichier et extraire les nombres
                    Dim contenu As String = System.IO.File.ReadAllText(openFileDialog.FileName)

                    ' Tabs are not separators, so a token such as "5\t6" fails TryParse and is
                    ' skipped.
                    Dim separateurs As Char() = {ChrW(13), ChrW(10), ","c, ";"c, " "c}

                    Dim listeNombres As String() = contenu.Split(separateurs, StringSplitOptions.RemoveEmptyEntries)

                    ' nombre de numéros injectés
                    Dim compteur As Integer = 0

                    For Each nombreStr As String In listeNombres
                        Dim nombre As Integer
                        ' Tokens that are not numbers are skipped and not counted in compteur.
                        If Integer.TryParse(nombreStr.Trim(), nombre) Then
                            ' Afficher le numéro dans lblAffHisto avant de le faire arriver
                            lblAffHisto.Text = nombre.ToString()
                            lblAffHisto.Visible = True

                            'on fait réagir nos volets de transversaux...
                            Me.lastNumSorti = nombre
                            SignalArrivage(nombre)

                            ' Forcer la mise à jour de l'affichage du Label
                            System.Windows.Forms.Application.DoEvents()

                            compteur += 1
                            Await Task.Delay(avancetapis) ' Délai entre chaque injection

                        End If
                    Next


                    MessageBox.Show($"Jeu automatique terminé (Numbers sent:{compteur})", "Calcul terminé", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show("Erreur lors de la lecture du fichier : " & ex.Message, "Erreur", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End Using
    End Sub

    ''' <summary>
    ''' This builds one row per number, 0 to 36, so the row index equals the number. The columns are
    ''' added only once, but the rows are rebuilt on every call.
    ''' </summary>
    Private Sub InitialiserGrilleCustom()
        ' Si le tableau custom n'est pas déjà chargé, initialise la grille avec ses colonnes
        If dgvCustom.Columns.Count = 0 Then
            ' btnValiderCustom reads the cells by these column names, so renaming them breaks
            ' validation.
            dgvCustom.Columns.Add("Numeros", "Numéro")
            dgvCustom.Columns.Add("Autres Numéros", "Numéros à déclencher avant les autres...")

            ' Propriétés de la grille
            dgvCustom.Columns(0).ReadOnly = True  ' Colonne des numéros en lecture seule
            dgvCustom.Columns(0).Width = 70
            dgvCustom.Columns(1).Width = 300

        End If

        'On purge les lignes de la grille
        dgvCustom.Rows.Clear()

        ' Remplir la grille avec les numéros possibles
        For i As Integer = 0 To 36
            dgvCustom.Rows.Add(i.ToString(), "")
        Next
    End Sub


    Private Function GetCaseCode(caseCustom As Integer) As String
        Select Case caseCustom
            Case 0
                Return Global.Localization.StringTable.CachedText091()
            Case 1
                Return Global.Localization.StringTable.CachedText092()
            Case Else
                ' Cases other than 0 and 1 return an empty string.
                Return ""
        End Select

    End Function

    'l'utilisateur peut sauvegarder un .txt avec le nom de sa strategie + le code strategique
    Private Sub btnSauvegarder_Click(sender As Object, e As EventArgs) Handles btnSauvegarder.Click
        Using saveFileDialog As New SaveFileDialog()
            saveFileDialog.Filter = "Fichiers Stratégie (*.txt)|*.txt"
            saveFileDialog.Title = "Sauvegarder votre stratégie organisée"
            saveFileDialog.FileName = If(String.IsNullOrWhiteSpace(txtNomStrategie.Text), "Mon_Jeu_La_Roulette_Num.txt", txtNomStrategie.Text)

            If saveFileDialog.ShowDialog() = DialogResult.OK Then
                Dim lignes As New List(Of String)

                ' Mise à jour du dictionnaire avec les données de la grille
                BettingEngine.NumberAssociations.Clear()
                For Each row As DataGridViewRow In dgvCustom.Rows
                    If Not row.IsNewRow AndAlso row.Cells(0).Value IsNot Nothing Then
                        Dim numero As Integer = Convert.ToInt32(row.Cells(0).Value)
                        Dim depend As String = If(row.Cells(1).Value IsNot Nothing, row.Cells(1).Value.ToString(), "")
                        Dim listeDepend As New List(Of Integer)

                        If Not String.IsNullOrWhiteSpace(depend) Then
                            For Each dependStr As String In depend.Split(","c)
                                Dim dependNum As Integer
                                If Integer.TryParse(dependStr.Trim(), dependNum) Then
                                    listeDepend.Add(dependNum)
                                End If
                            Next
                        End If

                        BettingEngine.NumberAssociations(numero) = listeDepend
                    End If
                Next

                ' File layout: one header line, then one "number=a,b,c" line per entry. A number
                ' with no linked numbers is written as "number=". btnCharger_Click reads this same
                ' layout.
                lignes.Add("#StrategieTapisCustom=" & txtNomStrategie.Text)

                For Each kvp As KeyValuePair(Of Integer, List(Of Integer)) In BettingEngine.NumberAssociations
                    Dim numero As Integer = kvp.Key
                    Dim dependants As String = String.Join(",", kvp.Value)
                    lignes.Add($"{numero}={dependants}")
                Next

                File.WriteAllLines(saveFileDialog.FileName, lignes)

                MessageBox.Show("Stratégie sauvegardée avec succès !", "Sauvegarde terminée", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If
        End Using
    End Sub


    Private Sub btnCharger_Click(sender As Object, e As EventArgs) Handles btnCharger.Click
        Using openFileDialog As New OpenFileDialog()
            openFileDialog.Filter = "Fichiers Stratégie (*.txt)|*.txt"
            openFileDialog.Title = "Charger depuis ce fichier"

            If openFileDialog.ShowDialog() = DialogResult.OK Then
                ' Lire tout le fichier d’un coup
                Dim lignes As String() = File.ReadAllLines(openFileDialog.FileName)
                ' An empty file leaves the current strategy and grid untouched.
                If lignes.Length = 0 Then Exit Sub

                ' The strategy is replaced, not merged. Keys missing from the file end up with no
                ' links.
                BettingEngine.NumberAssociations.Clear()

                For Each ligne In lignes
                    If ligne.StartsWith("#StrategieTapisCustom=") Then
                        txtNomStrategie.Text = ligne.Substring("#StrategieTapisCustom=".Length)
                    ElseIf ligne.Contains("=") Then

                        ' le fichier est conçu de la sorte: NUMERO=autreNum,autreNum,autreNum
                        Dim parties = ligne.Split("="c)
                        Dim clef As Integer ' le numéro qui est dans la ligne
                        If Not Integer.TryParse(parties(0), clef) Then Continue For ' les clefs non numériques sont ignorées
                        Dim listeDependants As New List(Of Integer)

                        ' A line such as "7=" gives 7 an empty list.
                        If parties.Length > 1 AndAlso Not String.IsNullOrWhiteSpace(parties(1)) Then

                            Dim nums = parties(1).Split(","c)
                            For Each n In nums
                                Dim val As Integer
                                ' les valeurs non numériques sont ignorées
                                If Integer.TryParse(n.Trim(), val) Then
                                    listeDependants.Add(val)
                                End If
                            Next
                        End If

                        'on range les numéros associés au numéro clef
                        BettingEngine.NumberAssociations(clef) = listeDependants
                    End If
                Next

                ' Charger dans la DataGridView
                For Each row As DataGridViewRow In dgvCustom.Rows
                    ' Keys outside 0–36 stay in NumberAssociations but have no row to show them
                    ' in.
                    If Not row.IsNewRow Then
                        Dim numero = Convert.ToInt32(row.Cells(0).Value)
                        If BettingEngine.NumberAssociations.ContainsKey(numero) Then
                            row.Cells(1).Value = String.Join(",", BettingEngine.NumberAssociations(numero))
                        Else
                            ' Rows whose number is not in the file are blanked, so the grid
                            ' matches the loaded strategy.
                            row.Cells(1).Value = ""
                        End If
                    End If
                Next

                MessageBox.Show("Stratégie chargée avec succès !", "Chargement terminé", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If
        End Using

    End Sub

    Private Sub nrcTempo_ValueChanged(sender As Object, e As EventArgs) Handles nrcTempo.ValueChanged
        ' -- délai entre deux numéros injectés depuis un fichier
        avancetapis = Convert.ToInt32(nrcTempo.Value)
    End Sub

    ''' <summary>
    ''' The strategy is built in a separate dictionary. Any invalid entry exits before
    ''' NumberAssociations is touched, so the active strategy is kept.
    ''' </summary>
    Private Sub btnValiderCustom_Click(sender As Object, e As EventArgs) Handles btnValiderCustom.Click
        Dim d As New Dictionary(Of Integer, List(Of Integer))

        For Each ligne As DataGridViewRow In dgvCustom.Rows
            'Lecture des éléments et transformation en types simples
            If Not ligne.IsNewRow Then
                Dim numero As String = If(ligne.Cells("Numeros").Value IsNot Nothing, ligne.Cells("Numeros").Value.ToString(), "")
                Dim dependants As String = If(ligne.Cells("Autres Numéros").Value IsNot Nothing, ligne.Cells("Autres Numéros").Value.ToString(), "")

                ' Vérifier que le numéro est valide
                Dim numVal As Integer
                If Integer.TryParse(numero, numVal) AndAlso numVal >= 0 AndAlso numVal <= 36 Then
                    Dim listeDependants As New List(Of Integer)

                    'Vérifier que ces numeros sont bien dans la limite du tapis...
                    If Not String.IsNullOrWhiteSpace(dependants) Then
                        ' Empty items are dropped, so "5,,7" gives [5, 7]. Duplicates are kept as
                        ' entered.
                        For Each dependant As String In dependants.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries)
                            Dim dependVal As Integer
                            If Integer.TryParse(dependant.Trim(), dependVal) AndAlso dependVal >= 0 AndAlso dependVal <= 36 Then
                                listeDependants.Add(dependVal)
                            Else
                                MessageBox.Show($"Numéro invalide détecté : {dependant.Trim()} pour le numéro {numVal}.", "Erreur stratégique", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            End If
                        Next
                    End If

                    ' Assigning by key means a repeated number keeps its last row.
                    d(numVal) = listeDependants
                Else
                    MessageBox.Show($"Numéro invalide détecté : {numero}.", "Erreur stratégique", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            End If

        Next

        'Une fois le dictionnaire créé, on le recopie dans le moteur de jeu
        BettingEngine.NumberAssociations.Clear()
        For Each kvp As KeyValuePair(Of Integer, List(Of Integer)) In d
            BettingEngine.NumberAssociations.Add(kvp.Key, kvp.Value)
        Next

        MessageBox.Show("Stratégie validée avec succès !", "Succès", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

End Class
End Namespace
