Namespace welvitec
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.PicTapis = New System.Windows.Forms.PictureBox()
        Me.feedbackTimer = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nrcEcartJeu = New System.Windows.Forms.NumericUpDown()
        Me.lblAffHisto = New System.Windows.Forms.Label()
        Me.lstHistorique = New System.Windows.Forms.ListBox()
        Me.lblMiseCumulée = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nrcMaxNumeros = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnRaz = New System.Windows.Forms.Button()
        Me.nrcMinNumeros = New System.Windows.Forms.NumericUpDown()
        Me.listBoxAlertes = New System.Windows.Forms.ListBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.btnValiderCustom = New System.Windows.Forms.Button()
        Me.dgvCustom = New System.Windows.Forms.DataGridView()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnCharger = New System.Windows.Forms.Button()
        Me.btnSauvegarder = New System.Windows.Forms.Button()
        Me.txtNomStrategie = New System.Windows.Forms.TextBox()
        Me.lblnotification = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.nrcTempo = New System.Windows.Forms.NumericUpDown()
        Me.btnChargerFichier = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PicTapis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        CType(Me.nrcEcartJeu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nrcMaxNumeros, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nrcMinNumeros, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgvCustom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.nrcTempo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PicTapis
        '
        Me.PicTapis.Image = CType(resources.GetObject("cs.a()"), System.Drawing.Image)
        Me.PicTapis.Location = New System.Drawing.Point(2, 5)
        Me.PicTapis.Name = "PicTapis"
        Me.PicTapis.Size = New System.Drawing.Size(131, 273)
        Me.PicTapis.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicTapis.TabIndex = 1
        Me.PicTapis.TabStop = False
        '
        'feedbackTimer
        '
        Me.feedbackTimer.Interval = 500
        '
        'TabControl1
        '
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(10, 15)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(676, 304)
        Me.TabControl1.TabIndex = 7
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.PictureBox1)
        Me.TabPage4.Location = New System.Drawing.Point(4, 28)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(668, 272)
        Me.TabPage4.TabIndex = 4
        Me.TabPage4.Text = "Mode d'emploi"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(99, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(480, 233)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.nrcEcartJeu)
        Me.TabPage1.Controls.Add(Me.lblAffHisto)
        Me.TabPage1.Controls.Add(Me.lstHistorique)
        Me.TabPage1.Controls.Add(Me.lblMiseCumulée)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.nrcMaxNumeros)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.btnRaz)
        Me.TabPage1.Controls.Add(Me.nrcMinNumeros)
        Me.TabPage1.Controls.Add(Me.listBoxAlertes)
        Me.TabPage1.Controls.Add(Me.PicTapis)
        Me.TabPage1.Location = New System.Drawing.Point(4, 28)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(668, 272)
        Me.TabPage1.TabIndex = 1
        Me.TabPage1.Text = "Stratégique"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(528, 53)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(105, 16)
        Me.Label4.TabIndex = 43
        Me.Label4.Text = "Ecart de jeu :"
        '
        'nrcEcartJeu
        '
        Me.nrcEcartJeu.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.nrcEcartJeu.ForeColor = System.Drawing.SystemColors.Window
        Me.nrcEcartJeu.Location = New System.Drawing.Point(556, 80)
        Me.nrcEcartJeu.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.nrcEcartJeu.Name = "nrcEcartJeu"
        Me.nrcEcartJeu.Size = New System.Drawing.Size(56, 22)
        Me.nrcEcartJeu.TabIndex = 42
        Me.ToolTip1.SetToolTip(Me.nrcEcartJeu, resources.GetString("cs.g"))
        Me.nrcEcartJeu.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'lblAffHisto
        '
        Me.lblAffHisto.AutoSize = True
        Me.lblAffHisto.BackColor = System.Drawing.Color.White
        Me.lblAffHisto.Location = New System.Drawing.Point(184, 126)
        Me.lblAffHisto.Name = "lblAffHisto"
        Me.lblAffHisto.Size = New System.Drawing.Size(131, 16)
        Me.lblAffHisto.TabIndex = 41
        Me.lblAffHisto.Text = "Numéro de l'HISTO"
        '
        'lstHistorique
        '
        Me.lstHistorique.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lstHistorique.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstHistorique.ForeColor = System.Drawing.Color.Black
        Me.lstHistorique.FormattingEnabled = True
        Me.lstHistorique.ItemHeight = 16
        Me.lstHistorique.Location = New System.Drawing.Point(139, 6)
        Me.lstHistorique.Name = "lstHistorique"
        Me.lstHistorique.Size = New System.Drawing.Size(235, 260)
        Me.lstHistorique.TabIndex = 40
        '
        'lblMiseCumulée
        '
        Me.lblMiseCumulée.AutoSize = True
        Me.lblMiseCumulée.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMiseCumulée.Location = New System.Drawing.Point(551, 247)
        Me.lblMiseCumulée.Name = "lblMiseCumulée"
        Me.lblMiseCumulée.Size = New System.Drawing.Size(15, 15)
        Me.lblMiseCumulée.TabIndex = 39
        Me.lblMiseCumulée.Text = "1"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(539, 231)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 16)
        Me.Label3.TabIndex = 38
        Me.Label3.Text = "Mise unité :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(504, 173)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(147, 16)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "Ensemble des numéros :"
        '
        'nrcMaxNumeros
        '
        Me.nrcMaxNumeros.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.nrcMaxNumeros.ForeColor = System.Drawing.SystemColors.Window
        Me.nrcMaxNumeros.Location = New System.Drawing.Point(555, 203)
        Me.nrcMaxNumeros.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.nrcMaxNumeros.Minimum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nrcMaxNumeros.Name = "nrcMaxNumeros"
        Me.nrcMaxNumeros.Size = New System.Drawing.Size(56, 22)
        Me.nrcMaxNumeros.TabIndex = 36
        Me.nrcMaxNumeros.Value = New Decimal(New Integer() {9, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(506, 113)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(143, 16)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "N° répétitifs avant jeu :"
        '
        'btnRaz
        '
        Me.btnRaz.Location = New System.Drawing.Point(542, 10)
        Me.btnRaz.Name = "btnRaz"
        Me.btnRaz.Size = New System.Drawing.Size(75, 23)
        Me.btnRaz.TabIndex = 34
        Me.btnRaz.Text = "Reset"
        Me.btnRaz.UseVisualStyleBackColor = True
        '
        'nrcMinNumeros
        '
        Me.nrcMinNumeros.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.nrcMinNumeros.ForeColor = System.Drawing.SystemColors.Window
        Me.nrcMinNumeros.Location = New System.Drawing.Point(555, 140)
        Me.nrcMinNumeros.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nrcMinNumeros.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nrcMinNumeros.Name = "nrcMinNumeros"
        Me.nrcMinNumeros.Size = New System.Drawing.Size(56, 22)
        Me.nrcMinNumeros.TabIndex = 33
        Me.ToolTip1.SetToolTip(Me.nrcMinNumeros, resources.GetString("cs.p"))
        Me.nrcMinNumeros.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'listBoxAlertes
        '
        Me.listBoxAlertes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listBoxAlertes.ForeColor = System.Drawing.Color.Black
        Me.listBoxAlertes.FormattingEnabled = True
        Me.listBoxAlertes.ItemHeight = 15
        Me.listBoxAlertes.Location = New System.Drawing.Point(380, 10)
        Me.listBoxAlertes.Name = "listBoxAlertes"
        Me.listBoxAlertes.Size = New System.Drawing.Size(118, 259)
        Me.listBoxAlertes.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btnValiderCustom)
        Me.TabPage2.Controls.Add(Me.dgvCustom)
        Me.TabPage2.Location = New System.Drawing.Point(4, 28)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(668, 272)
        Me.TabPage2.TabIndex = 2
        Me.TabPage2.Text = "Customisé"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'btnValiderCustom
        '
        Me.btnValiderCustom.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.btnValiderCustom.Location = New System.Drawing.Point(610, 50)
        Me.btnValiderCustom.Name = "btnValiderCustom"
        Me.btnValiderCustom.Size = New System.Drawing.Size(55, 166)
        Me.btnValiderCustom.TabIndex = 1
        Me.btnValiderCustom.Text = "Valider"
        Me.btnValiderCustom.UseVisualStyleBackColor = False
        '
        'dgvCustom
        '
        Me.dgvCustom.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCustom.Location = New System.Drawing.Point(6, 3)
        Me.dgvCustom.MaximumSize = New System.Drawing.Size(598, 263)
        Me.dgvCustom.Name = "dgvCustom"
        Me.dgvCustom.Size = New System.Drawing.Size(598, 263)
        Me.dgvCustom.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.RosyBrown
        Me.TabPage3.Controls.Add(Me.Label7)
        Me.TabPage3.Controls.Add(Me.Label6)
        Me.TabPage3.Controls.Add(Me.btnCharger)
        Me.TabPage3.Controls.Add(Me.btnSauvegarder)
        Me.TabPage3.Controls.Add(Me.txtNomStrategie)
        Me.TabPage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage3.Location = New System.Drawing.Point(4, 28)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(668, 272)
        Me.TabPage3.TabIndex = 3
        Me.TabPage3.Text = "Aide"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(27, 82)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(204, 19)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Votre stratégie customisée :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(172, 17)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(305, 24)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "SAUVEGARDE / CHARGEMENT Strateg"
        '
        'btnCharger
        '
        Me.btnCharger.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCharger.Location = New System.Drawing.Point(214, 161)
        Me.btnCharger.Name = "btnCharger"
        Me.btnCharger.Size = New System.Drawing.Size(230, 76)
        Me.btnCharger.TabIndex = 2
        Me.btnCharger.Text = "Charger depuis ce fichier"
        Me.btnCharger.UseVisualStyleBackColor = True
        '
        'btnSauvegarder
        '
        Me.btnSauvegarder.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSauvegarder.Location = New System.Drawing.Point(461, 68)
        Me.btnSauvegarder.Name = "btnSauvegarder"
        Me.btnSauvegarder.Size = New System.Drawing.Size(167, 39)
        Me.btnSauvegarder.TabIndex = 1
        Me.btnSauvegarder.Text = "Sauvegarder fichier"
        Me.btnSauvegarder.UseVisualStyleBackColor = True
        '
        'txtNomStrategie
        '
        Me.txtNomStrategie.Location = New System.Drawing.Point(240, 79)
        Me.txtNomStrategie.Name = "txtNomStrategie"
        Me.txtNomStrategie.Size = New System.Drawing.Size(188, 26)
        Me.txtNomStrategie.TabIndex = 0
        '
        'lblnotification
        '
        Me.lblnotification.AutoEllipsis = True
        Me.lblnotification.AutoSize = True
        Me.lblnotification.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblnotification.Location = New System.Drawing.Point(0, 356)
        Me.lblnotification.MinimumSize = New System.Drawing.Size(86, 9)
        Me.lblnotification.Name = "lblnotification"
        Me.lblnotification.Padding = New System.Windows.Forms.Padding(1)
        Me.lblnotification.Size = New System.Drawing.Size(86, 15)
        Me.lblnotification.TabIndex = 12
        Me.lblnotification.Text = "SerieEnCours"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 20000
        Me.ToolTip1.AutoPopDelay = 20000
        Me.ToolTip1.InitialDelay = 1000
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 4000
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "Aide"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Window
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(472, 325)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(121, 16)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Temporisation :"
        '
        'nrcTempo
        '
        Me.nrcTempo.Location = New System.Drawing.Point(322, 322)
        Me.nrcTempo.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.nrcTempo.Minimum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.nrcTempo.Name = "nrcTempo"
        Me.nrcTempo.Size = New System.Drawing.Size(120, 20)
        Me.nrcTempo.TabIndex = 14
        Me.nrcTempo.Value = New Decimal(New Integer() {500, 0, 0, 0})
        '
        'btnChargerFichier
        '
        Me.btnChargerFichier.Location = New System.Drawing.Point(133, 321)
        Me.btnChargerFichier.Name = "btnChargerFichier"
        Me.btnChargerFichier.Size = New System.Drawing.Size(168, 23)
        Me.btnChargerFichier.TabIndex = 13
        Me.btnChargerFichier.Text = "Load numbers from file"
        Me.btnChargerFichier.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "liste_numeros.txt"
        '
        'Timer1
        '
        Me.Timer1.Interval = 600
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(698, 371)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.nrcTempo)
        Me.Controls.Add(Me.btnChargerFichier)
        Me.Controls.Add(Me.lblnotification)
        Me.Controls.Add(Me.TabControl1)
        Me.DoubleBuffered = True
        Me.MaximumSize = New System.Drawing.Size(859, 410)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Simulation animée R.E."
        Me.TopMost = True
        CType(Me.PicTapis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.nrcEcartJeu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nrcMaxNumeros, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nrcMinNumeros, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.dgvCustom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.nrcTempo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PicTapis As PictureBox
    Friend WithEvents feedbackTimer As Timer
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents lblAideHisto As Label
    Friend WithEvents lblnotification As Label
    Friend WithEvents lblColonne2 As Label
    Friend WithEvents lblTransversales As Label
    Friend WithEvents listBoxAlertes As ListBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents nrcMinNumeros As NumericUpDown
    Friend WithEvents btnRaz As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents nrcMaxNumeros As NumericUpDown
    Friend WithEvents Label1 As Label
    Friend WithEvents lblMiseCumulée As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents lstHistorique As ListBox
    Friend WithEvents lblAffHisto As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents nrcEcartJeu As NumericUpDown
    Friend WithEvents Label5 As Label
    Friend WithEvents nrcTempo As NumericUpDown
    Friend WithEvents btnChargerFichier As Button
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents dgvCustom As DataGridView
    Friend WithEvents btnValiderCustom As Button
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents btnSauvegarder As Button
    Friend WithEvents txtNomStrategie As TextBox
    Friend WithEvents btnCharger As Button
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Timer1 As Timer
End Class
End Namespace
