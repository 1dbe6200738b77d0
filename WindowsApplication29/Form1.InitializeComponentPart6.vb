Imports System.Data.OleDb
Imports System.Web.Mail
Imports Microsoft.Win32
Imports System.ComponentModel
Imports System.Web.UI.WebControls

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart6()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.CheckedListBox28.Items.AddRange(New Object() {"Installations", "Téléchargements", "Surfs sur InterNet", "Méthode Disk Watcher"})
        Me.CheckedListBox28.Location = New System.Drawing.Point(472, 16)
        Me.CheckedListBox28.Name = "CheckedListBox28"
        Me.CheckedListBox28.Size = New System.Drawing.Size(144, 64)
        Me.CheckedListBox28.TabIndex = 62
        Me.CheckedListBox28.ThreeDCheckBoxes = True
        Me.Label88.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label88.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label88.Location = New System.Drawing.Point(352, 16)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(112, 32)
        Me.Label88.TabIndex = 53
        Me.Label88.Text = "Lieux de recherche"
        Me.Label88.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label86.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label86.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label86.Location = New System.Drawing.Point(16, 16)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(328, 32)
        Me.Label86.TabIndex = 51
        Me.Label86.Text = "Rechercher un nom de fichier dans les images Disk Watcher"
        Me.Label86.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TabPage13.Controls.Add(Me.CheckedListBox27)
        Me.TabPage13.Controls.Add(Me.Label43)
        Me.TabPage13.Location = New System.Drawing.Point(4, 22)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Size = New System.Drawing.Size(632, 384)
        Me.TabPage13.TabIndex = 3
        Me.TabPage13.Text = "Paramétrage"
        Me.CheckedListBox27.CheckOnClick = True
        Me.CheckedListBox27.Items.AddRange(New Object() {"Installations", "Téléchargement", "Surf sur InterNet", "Méthode Disk Watcher", "Dès l'activation de Disk Watcher"})
        Me.CheckedListBox27.Location = New System.Drawing.Point(472, 32)
        Me.CheckedListBox27.Name = "CheckedListBox27"
        Me.CheckedListBox27.Size = New System.Drawing.Size(144, 64)
        Me.CheckedListBox27.TabIndex = 62
        Me.CheckedListBox27.ThreeDCheckBoxes = True
        Me.Label43.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label43.Location = New System.Drawing.Point(16, 48)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(456, 32)
        Me.Label43.TabIndex = 37
        Me.Label43.Text = "Surveiller la page de démarrage de votre navigateur et la restaurer si nécessaire"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TabControl4.Controls.Add(Me.TabPage8)
        Me.TabControl4.Controls.Add(Me.TabPage9)
        Me.TabControl4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl4.HotTrack = True
        Me.TabControl4.Location = New System.Drawing.Point(0, 3)
        Me.TabControl4.Name = "TabControl4"
        Me.TabControl4.SelectedIndex = 0
        Me.TabControl4.Size = New System.Drawing.Size(640, 410)
        Me.TabControl4.TabIndex = 3
        Me.TabPage8.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage8.Controls.Add(Me.Label27)
        Me.TabPage8.Controls.Add(Me.CheckBox20)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(632, 384)
        Me.TabPage8.TabIndex = 0
        Me.TabPage8.Text = "Proxy"
        Me.Label27.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(24, 32)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(176, 32)
        Me.Label27.TabIndex = 44
        Me.Label27.Text = "Utiliser les paramètres proxy"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CheckBox20.Location = New System.Drawing.Point(216, 40)
        Me.CheckBox20.Name = "CheckBox20"
        Me.CheckBox20.Size = New System.Drawing.Size(16, 16)
        Me.CheckBox20.TabIndex = 43
        Me.CheckBox20.Text = "CheckBox20"
        Me.TabPage9.Controls.Add(Me.Panel33)
        Me.TabPage9.Controls.Add(Me.Label38)
        Me.TabPage9.Controls.Add(Me.Button38)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(632, 384)
        Me.TabPage9.TabIndex = 1
        Me.TabPage9.Text = "Live Uptdate"
        Me.TabPage9.Visible = False
        Me.Panel33.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel33.Controls.Add(Me.ListBox9)
        Me.Panel33.Controls.Add(Me.ListBox8)
        Me.Panel33.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Panel33.Location = New System.Drawing.Point(24, 96)
        Me.Panel33.Name = "Panel33"
        Me.Panel33.Size = New System.Drawing.Size(584, 264)
        Me.Panel33.TabIndex = 41
        Me.ListBox9.BackColor = System.Drawing.Color.RoyalBlue
        Me.ListBox9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListBox9.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ListBox9.Location = New System.Drawing.Point(232, 152)
        Me.ListBox9.Name = "ListBox9"
        Me.ListBox9.Size = New System.Drawing.Size(344, 106)
        Me.ListBox9.TabIndex = 1
        Me.ListBox8.BackColor = System.Drawing.SystemColors.Window
        Me.ListBox8.Location = New System.Drawing.Point(8, 8)
        Me.ListBox8.Name = "ListBox8"
        Me.ListBox8.Size = New System.Drawing.Size(184, 108)
        Me.ListBox8.TabIndex = 0
        Me.ListBox8.Visible = False
        Me.Label38.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(24, 32)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(472, 32)
        Me.Label38.TabIndex = 40
        Me.Label38.Text = "Se connecter à Live Update pour effectuer la mise à jour du programme."
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button38.Location = New System.Drawing.Point(504, 32)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(104, 32)
        Me.Button38.TabIndex = 39
        Me.Button38.Text = "Live Update"
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem4, Me.MenuItem5, Me.MenuItem12, Me.MenuItem1, Me.MenuItem8, Me.MenuItem13, Me.MenuItem9, Me.MenuItem15, Me.MenuItem14, Me.MenuItem7})
        Me.MenuItem4.Index = 0
        Me.MenuItem4.Text = "A propos de..."
        Me.MenuItem5.Index = 1
        Me.MenuItem5.Text = "Aller sur le site de Contoso Logiciels"
        Me.MenuItem12.Index = 2
        Me.MenuItem12.Text = "-"
        Me.MenuItem1.Index = 3
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem6, Me.MenuItem2, Me.MenuItem3})
        Me.MenuItem1.Text = "Activer la surveillance"
        Me.MenuItem6.Index = 0
        Me.MenuItem6.Text = "InterNet et ouvrir le navigateur"
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "InterNet"
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "Disk Watcher"
        Me.MenuItem8.Index = 4
        Me.MenuItem8.Text = "Terminer la surveillance en cours"
        Me.MenuItem13.Index = 5
        Me.MenuItem13.Text = "-"
        Me.MenuItem9.Index = 6
        Me.MenuItem9.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem10, Me.MenuItem11})
        Me.MenuItem9.Text = "Interface de l'application"
        Me.MenuItem10.Index = 0
        Me.MenuItem10.Text = "Masquer"
        Me.MenuItem11.Index = 1
        Me.MenuItem11.Text = "Montrer"
        Me.MenuItem15.Index = 7
        Me.MenuItem15.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem16, Me.MenuItem17, Me.MenuItem18, Me.MenuItem19, Me.MenuItem20, Me.MenuItem21, Me.MenuItem35, Me.MenuItem41, Me.MenuItem42})
        Me.MenuItem15.Text = "Options"
        Me.MenuItem16.Index = 0
        Me.MenuItem16.Text = "Général"
        Me.MenuItem17.Index = 1
        Me.MenuItem17.Text = "Scan"
        Me.MenuItem18.Index = 2
        Me.MenuItem18.Text = "Lecteurs et Répertoires"
        Me.MenuItem19.Index = 3
        Me.MenuItem19.Text = "Disk Watcher"
        Me.MenuItem20.Index = 4
        Me.MenuItem20.Text = "Paramétrage"
        Me.MenuItem21.Index = 5
        Me.MenuItem21.Text = "Démarrage"
        Me.MenuItem35.Index = 6
        Me.MenuItem35.Text = "Recherche Registre"
        Me.MenuItem41.Index = 7
        Me.MenuItem41.Text = "Recherche Fichiers"
        Me.MenuItem42.Index = 8
        Me.MenuItem42.Text = "Interdictions"
        Me.MenuItem14.Index = 8
        Me.MenuItem14.Text = "-"
        Me.MenuItem7.Index = 9
        Me.MenuItem7.Text = "Quitter"
        Me.OpenFileDialog1.Title = "Exécuter"
        Me.NotifyIcon1.ContextMenu = Me.ContextMenu1
        Me.NotifyIcon1.Text = "NotifyIcon1"
        Me.NotifyIcon1.Visible = True
        Me.FolderBrowserDialog3.Description = "Choisissez le répertoire de surveillance"
        Me.FolderBrowserDialog3.ShowNewFolderButton = False
        Me.ColumnHeader65.Text = "Date de création"
        Me.ColumnHeader65.Width = 131
        Me.ColumnHeader64.Text = "Définition"
        Me.ColumnHeader64.Width = 71
        Me.ColumnHeader63.Text = "Existe"
        Me.ColumnHeader63.Width = 54
        Me.ColumnHeader62.Text = "Chemin d'accès"
        Me.ColumnHeader62.Width = 220
        Me.ColumnHeader61.Text = "Nom"
        Me.ColumnHeader61.Width = 126
        Me.ToolTip1.ShowAlways = True
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ClientSize = New System.Drawing.Size(790, 564)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel3)
        Me.ForeColor = System.Drawing.Color.Transparent
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "HD Observer"
        Me.TransparencyKey = System.Drawing.Color.LightPink
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.TabControl3.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.TabControl6.ResumeLayout(False)
        Me.TabPage18.ResumeLayout(False)
        Me.TabPage19.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabControl5.ResumeLayout(False)
        Me.TabPage10.ResumeLayout(False)
        Me.TabPage15.ResumeLayout(False)
        Me.TabPage20.ResumeLayout(False)
        Me.TabPage14.ResumeLayout(False)
        Me.TabPage12.ResumeLayout(False)
        Me.Panel69.ResumeLayout(False)
        Me.Panel63.ResumeLayout(False)
        Me.Panel57.ResumeLayout(False)
        Me.Panel51.ResumeLayout(False)
        Me.TabPage16.ResumeLayout(False)
        Me.TabPage11.ResumeLayout(False)
        Me.TabPage17.ResumeLayout(False)
        Me.TabPage13.ResumeLayout(False)
        Me.TabControl4.ResumeLayout(False)
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage9.ResumeLayout(False)
        Me.Panel33.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
