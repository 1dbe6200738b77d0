Option Strict Off
Option Explicit On

Imports System.ServiceProcess
Imports VB = Microsoft.VisualBasic
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart5()
        Panel11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Panel11.Location = New System.Drawing.Point(392, 184)
        Panel11.Name = "Panel11"
        Panel11.Size = New System.Drawing.Size(72, 32)
        Panel11.TabIndex = 79
        Panel12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Panel12.Location = New System.Drawing.Point(464, 48)
        Panel12.Name = "Panel12"
        Panel12.Size = New System.Drawing.Size(72, 32)
        Panel12.TabIndex = 80
        Panel13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Panel13.Location = New System.Drawing.Point(464, 80)
        Panel13.Name = "Panel13"
        Panel13.Size = New System.Drawing.Size(72, 32)
        Panel13.TabIndex = 81
        Panel15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Panel15.Location = New System.Drawing.Point(464, 184)
        Panel15.Name = "Panel15"
        Panel15.Size = New System.Drawing.Size(72, 32)
        Panel15.TabIndex = 83
        TabPage12.Controls.Add(Button116)
        TabPage12.Controls.Add(Button115)
        TabPage12.Controls.Add(Button96)
        TabPage12.Controls.Add(Button95)
        TabPage12.Controls.Add(CheckedListBox15)
        TabPage12.Controls.Add(Label72)
        TabPage12.Controls.Add(Label70)
        TabPage12.Controls.Add(Label67)
        TabPage12.Controls.Add(Label64)
        TabPage12.Controls.Add(Panel69)
        TabPage12.Controls.Add(Panel59)
        TabPage12.Controls.Add(Panel63)
        TabPage12.Controls.Add(Panel53)
        TabPage12.Controls.Add(Panel57)
        TabPage12.Controls.Add(Panel47)
        TabPage12.Controls.Add(Panel51)
        TabPage12.Controls.Add(Label41)
        TabPage12.Controls.Add(Panel41)
        TabPage12.Controls.Add(Label66)
        TabPage12.Controls.Add(Label63)
        TabPage12.Location = New System.Drawing.Point(4, 22)
        TabPage12.Name = "TabPage12"
        TabPage12.Size = New System.Drawing.Size(632, 384)
        TabPage12.TabIndex = 2
        TabPage12.Text = "Disk Watcher"
        Button116.ForeColor = System.Drawing.SystemColors.ControlText
        Button116.Location = New System.Drawing.Point(160, 336)
        Button116.Name = "Button116"
        Button116.Size = New System.Drawing.Size(144, 24)
        Button116.TabIndex = 149
        Button116.Text = "Décocher tous les filtres"
        Button115.ForeColor = System.Drawing.SystemColors.ControlText
        Button115.Location = New System.Drawing.Point(16, 336)
        Button115.Name = "Button115"
        Button115.Size = New System.Drawing.Size(144, 24)
        Button115.TabIndex = 148
        Button115.Text = "Cocher tous les filtres"
        Button96.ForeColor = System.Drawing.SystemColors.ControlText
        Button96.Location = New System.Drawing.Point(464, 232)
        Button96.Name = "Button96"
        Button96.Size = New System.Drawing.Size(144, 24)
        Button96.TabIndex = 147
        Button96.Text = "Tout décocher"
        Button95.ForeColor = System.Drawing.SystemColors.ControlText
        Button95.Location = New System.Drawing.Point(320, 232)
        Button95.Name = "Button95"
        Button95.Size = New System.Drawing.Size(144, 24)
        Button95.TabIndex = 146
        Button95.Text = "Tout cocher"
        CheckedListBox15.CheckOnClick = True
        CheckedListBox15.Items.AddRange(New Object() {"Attributs", "Dernier accès en écriture", "Date de création", "Dernier accès en lecture"})
        CheckedListBox15.Location = New System.Drawing.Point(304, 296)
        CheckedListBox15.Name = "CheckedListBox15"
        CheckedListBox15.Size = New System.Drawing.Size(304, 64)
        CheckedListBox15.TabIndex = 145
        CheckedListBox15.ThreeDCheckBoxes = True
        Label72.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Label72.ForeColor = System.Drawing.SystemColors.ControlText
        Label72.Location = New System.Drawing.Point(16, 296)
        Label72.Name = "Label72"
        Label72.Size = New System.Drawing.Size(288, 32)
        Label72.TabIndex = 144
        Label72.Text = "Filtre actif pour les Fichiers et Dossiers Modifiés"
        Label72.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Label70.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Label70.ForeColor = System.Drawing.SystemColors.ControlText
        Label70.Location = New System.Drawing.Point(16, 192)
        Label70.Name = "Label70"
        Label70.Size = New System.Drawing.Size(520, 32)
        Label70.TabIndex = 143
        Label70.Text = "Fichiers et Dossiers Modifiés"
        Label70.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Label67.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Label67.ForeColor = System.Drawing.SystemColors.ControlText
        Label67.Location = New System.Drawing.Point(16, 152)
        Label67.Name = "Label67"
        Label67.Size = New System.Drawing.Size(520, 32)
        Label67.TabIndex = 142
        Label67.Text = "Fichiers et Dossiers Renomés"
        Label67.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Label64.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Label64.ForeColor = System.Drawing.SystemColors.ControlText
        Label64.Location = New System.Drawing.Point(16, 112)
        Label64.Name = "Label64"
        Label64.Size = New System.Drawing.Size(520, 32)
        Label64.TabIndex = 141
        Label64.Text = "Fichiers et Dossiers Effacés"
        Label64.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Panel69.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Panel69.Controls.Add(CheckBox34)
        Panel69.Location = New System.Drawing.Point(536, 192)
        Panel69.Name = "Panel69"
        Panel69.Size = New System.Drawing.Size(72, 32)
        Panel69.TabIndex = 125
        CheckBox34.Location = New System.Drawing.Point(30, 6)
        CheckBox34.Name = "CheckBox34"
        CheckBox34.Size = New System.Drawing.Size(16, 16)
        CheckBox34.TabIndex = 0
        CheckBox34.Text = "CheckBox24"
        Panel59.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Panel59.Location = New System.Drawing.Point(536, 184)
        Panel59.Name = "Panel59"
        Panel59.Size = New System.Drawing.Size(72, 8)
        Panel59.TabIndex = 121
        Panel63.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Panel63.Controls.Add(CheckBox31)
        Panel63.Location = New System.Drawing.Point(536, 152)
        Panel63.Name = "Panel63"
        Panel63.Size = New System.Drawing.Size(72, 32)
        Panel63.TabIndex = 119
        CheckBox31.Location = New System.Drawing.Point(30, 6)
        CheckBox31.Name = "CheckBox31"
        CheckBox31.Size = New System.Drawing.Size(16, 16)
        CheckBox31.TabIndex = 0
        CheckBox31.Text = "CheckBox24"
        Panel53.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Panel53.Location = New System.Drawing.Point(536, 144)
        Panel53.Name = "Panel53"
        Panel53.Size = New System.Drawing.Size(72, 8)
        Panel53.TabIndex = 115
        Panel57.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Panel57.Controls.Add(CheckBox28)
        Panel57.Location = New System.Drawing.Point(536, 112)
        Panel57.Name = "Panel57"
        Panel57.Size = New System.Drawing.Size(72, 32)
        Panel57.TabIndex = 113
        CheckBox28.Location = New System.Drawing.Point(30, 6)
        CheckBox28.Name = "CheckBox28"
        CheckBox28.Size = New System.Drawing.Size(16, 16)
        CheckBox28.TabIndex = 0
        CheckBox28.Text = "CheckBox24"
        Panel47.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Panel47.Location = New System.Drawing.Point(536, 104)
        Panel47.Name = "Panel47"
        Panel47.Size = New System.Drawing.Size(72, 8)
        Panel47.TabIndex = 109
        Panel51.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Panel51.Controls.Add(CheckBox25)
        Panel51.Location = New System.Drawing.Point(536, 72)
        Panel51.Name = "Panel51"
        Panel51.Size = New System.Drawing.Size(72, 32)
        Panel51.TabIndex = 107
        CheckBox25.Location = New System.Drawing.Point(30, 6)
        CheckBox25.Name = "CheckBox25"
        CheckBox25.Size = New System.Drawing.Size(16, 16)
        CheckBox25.TabIndex = 0
        CheckBox25.Text = "CheckBox24"
        Label41.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Label41.ForeColor = System.Drawing.SystemColors.ControlText
        Label41.Location = New System.Drawing.Point(16, 72)
        Label41.Name = "Label41"
        Label41.Size = New System.Drawing.Size(520, 32)
        Label41.TabIndex = 100
        Label41.Text = "Fichiers et Dossiers Créés"
        Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Panel41.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Panel41.Location = New System.Drawing.Point(536, 64)
        Panel41.Name = "Panel41"
        Panel41.Size = New System.Drawing.Size(72, 8)
        Panel41.TabIndex = 98
        Label66.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label66.ForeColor = System.Drawing.SystemColors.ControlText
        Label66.Location = New System.Drawing.Point(536, 32)
        Label66.Name = "Label66"
        Label66.Size = New System.Drawing.Size(72, 32)
        Label66.TabIndex = 91
        Label66.Text = "Watch"
        Label66.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Label63.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Label63.ForeColor = System.Drawing.SystemColors.ControlText
        Label63.Location = New System.Drawing.Point(16, 32)
        Label63.Name = "Label63"
        Label63.Size = New System.Drawing.Size(520, 32)
        Label63.TabIndex = 39
        Label63.Text = "Journal des événements enregistrés à l'aide de la méthode DiskWatcher"
        Label63.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        TabPage16.Controls.Add(ComboBox1)
        TabPage16.Controls.Add(ListView18)
        TabPage16.Controls.Add(Button24)
        TabPage16.Controls.Add(ListView21)
        TabPage16.Controls.Add(ListView20)
        TabPage16.Controls.Add(ListView19)
        TabPage16.Controls.Add(Button126)
        TabPage16.Controls.Add(Button125)
        TabPage16.Controls.Add(Button124)
        TabPage16.Controls.Add(Button123)
        TabPage16.Controls.Add(Button122)
        TabPage16.Controls.Add(Button121)
        TabPage16.Controls.Add(Button120)
        TabPage16.Controls.Add(ListView1)
        TabPage16.Controls.Add(TreeView2)
        TabPage16.Controls.Add(Label37)
        TabPage16.Location = New System.Drawing.Point(4, 22)
        TabPage16.Name = "TabPage16"
        TabPage16.Size = New System.Drawing.Size(632, 384)
        TabPage16.TabIndex = 6
        TabPage16.Text = "Interdictions"
        ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ComboBox1.ItemHeight = 13
        ComboBox1.Items.AddRange(New Object() {"Installations", "Téléchargements", "Surfs", "Disk Watcher"})
        ComboBox1.Location = New System.Drawing.Point(176, 16)
        ComboBox1.Name = "ComboBox1"
        ComboBox1.Size = New System.Drawing.Size(160, 21)
        ComboBox1.TabIndex = 48
        ListView18.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {ColumnHeader90, ColumnHeader91, ColumnHeader92, ColumnHeader93})
        ListView18.FullRowSelect = True
        ListView18.Location = New System.Drawing.Point(408, 0)
        ListView18.Name = "ListView18"
        ListView18.Size = New System.Drawing.Size(192, 48)
        ListView18.TabIndex = 64
        ListView18.View = System.Windows.Forms.View.Details
        ListView18.Visible = False
        ColumnHeader90.Text = "Nom du fichier"
        ColumnHeader90.Width = 100
        ColumnHeader91.Text = "Action"
        ColumnHeader91.Width = 61
        ColumnHeader92.Text = "Lieu de surveillance"
        ColumnHeader92.Width = 175
        ColumnHeader93.Text = "Surv sous-rép"
        ColumnHeader93.Width = 92
        Button24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button24.ForeColor = System.Drawing.SystemColors.ControlText
        Button24.Location = New System.Drawing.Point(360, 360)
        Button24.Name = "Button24"
        Button24.Size = New System.Drawing.Size(104, 24)
        Button24.TabIndex = 63
        Button24.Text = "Partout"
        ListView21.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {ColumnHeader104, ColumnHeader105, ColumnHeader106, ColumnHeader107})
        ListView21.FullRowSelect = True
        ListView21.Location = New System.Drawing.Point(176, 48)
        ListView21.Name = "ListView21"
        ListView21.Size = New System.Drawing.Size(440, 280)
        ListView21.TabIndex = 62
        ListView21.View = System.Windows.Forms.View.Details
        ColumnHeader104.Text = "Nom du fichier"
        ColumnHeader104.Width = 100
        ColumnHeader105.Text = "Action"
        ColumnHeader105.Width = 61
        ColumnHeader106.Text = "Lieu de surveillance"
        ColumnHeader106.Width = 175
        ColumnHeader107.Text = "Surv sous-rép"
        ColumnHeader107.Width = 92
        ListView20.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {ColumnHeader100, ColumnHeader101, ColumnHeader102, ColumnHeader103})
        ListView20.FullRowSelect = True
        ListView20.Location = New System.Drawing.Point(176, 48)
        ListView20.Name = "ListView20"
        ListView20.Size = New System.Drawing.Size(440, 280)
        ListView20.TabIndex = 61
        ListView20.View = System.Windows.Forms.View.Details
        ColumnHeader100.Text = "Nom du fichier"
        ColumnHeader100.Width = 100
        ColumnHeader101.Text = "Action"
        ColumnHeader101.Width = 61
        ColumnHeader102.Text = "Lieu de surveillance"
        ColumnHeader102.Width = 175
        ColumnHeader103.Text = "Surv sous-rép"
        ColumnHeader103.Width = 92
        ListView19.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {ColumnHeader96, ColumnHeader97, ColumnHeader98, ColumnHeader99})
        ListView19.FullRowSelect = True
        ListView19.Location = New System.Drawing.Point(176, 48)
        ListView19.Name = "ListView19"
        ListView19.Size = New System.Drawing.Size(440, 280)
        ListView19.TabIndex = 60
        ListView19.View = System.Windows.Forms.View.Details
        ColumnHeader96.Text = "Nom du fichier"
        ColumnHeader96.Width = 100
        ColumnHeader97.Text = "Action"
        ColumnHeader97.Width = 61
        ColumnHeader98.Text = "Lieu de surveillance"
        ColumnHeader98.Width = 175
        ColumnHeader99.Text = "Surv sous-rép"
        ColumnHeader99.Width = 92
        Button126.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button126.ForeColor = System.Drawing.SystemColors.ControlText
        Button126.Location = New System.Drawing.Point(360, 336)
        Button126.Name = "Button126"
        Button126.Size = New System.Drawing.Size(104, 24)
        Button126.TabIndex = 59
        Button126.Text = "Choix Répertoire"
        Button125.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button125.ForeColor = System.Drawing.SystemColors.ControlText
        Button125.Location = New System.Drawing.Point(176, 360)
        Button125.Name = "Button125"
        Button125.Size = New System.Drawing.Size(176, 24)
        Button125.TabIndex = 58
        Button125.Text = "détruire sans demander"
        Button124.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button124.ForeColor = System.Drawing.SystemColors.ControlText
        Button124.Location = New System.Drawing.Point(176, 336)
        Button124.Name = "Button124"
        Button124.Size = New System.Drawing.Size(176, 24)
        Button124.TabIndex = 57
        Button124.Text = "demander avant destruction"
        Button123.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button123.ForeColor = System.Drawing.SystemColors.ControlText
        Button123.Location = New System.Drawing.Point(472, 360)
        Button123.Name = "Button123"
        Button123.Size = New System.Drawing.Size(144, 24)
        Button123.TabIndex = 56
        Button123.Text = "sans sous-répertoires"
        Button122.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button122.ForeColor = System.Drawing.SystemColors.ControlText
        Button122.Location = New System.Drawing.Point(472, 336)
        Button122.Name = "Button122"
        Button122.Size = New System.Drawing.Size(144, 24)
        Button122.TabIndex = 55
        Button122.Text = "avec sous-répertoires"
        Button121.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button121.ForeColor = System.Drawing.SystemColors.ControlText
        Button121.Location = New System.Drawing.Point(8, 336)
        Button121.Name = "Button121"
        Button121.Size = New System.Drawing.Size(120, 32)
        Button121.TabIndex = 54
        Button121.Text = "Interdire"
        Button120.ForeColor = System.Drawing.SystemColors.ControlText
        Button120.Location = New System.Drawing.Point(600, 24)
        Button120.Name = "Button120"
        Button120.Size = New System.Drawing.Size(16, 15)
        Button120.TabIndex = 53
        ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {ColumnHeader1, ColumnHeader3, ColumnHeader4, ColumnHeader5})
        ListView1.FullRowSelect = True
        ListView1.Location = New System.Drawing.Point(176, 48)
        ListView1.Name = "ListView1"
        ListView1.Size = New System.Drawing.Size(440, 280)
        ListView1.TabIndex = 52
        ListView1.View = System.Windows.Forms.View.Details
        ColumnHeader1.Text = "Nom du fichier"
        ColumnHeader1.Width = 100
        ColumnHeader3.Text = "Action"
        ColumnHeader3.Width = 61
        ColumnHeader4.Text = "Lieu de surveillance"
        ColumnHeader4.Width = 175
        ColumnHeader5.Text = "Surv sous-rép"
        ColumnHeader5.Width = 92
        TreeView2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeView2.FullRowSelect = True
        TreeView2.ImageIndex = -1
        TreeView2.Location = New System.Drawing.Point(8, 48)
        TreeView2.Name = "TreeView2"
        TreeView2.SelectedImageIndex = -1
        TreeView2.Size = New System.Drawing.Size(160, 280)
        TreeView2.TabIndex = 51
        Label37.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Label37.Location = New System.Drawing.Point(8, 8)
        Label37.Name = "Label37"
        Label37.Size = New System.Drawing.Size(160, 32)
        Label37.TabIndex = 50
        Label37.Text = "Fichiers à interdire pour"
        Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        TabPage11.Controls.Add(ListBox7)
        TabPage11.Controls.Add(ListBox4)
        TabPage11.Controls.Add(CheckedListBox23)
        TabPage11.Controls.Add(CheckedListBox22)
        TabPage11.Controls.Add(CheckedListBox21)
        TabPage11.Controls.Add(CheckedListBox20)
        TabPage11.Controls.Add(Label20)
        TabPage11.Controls.Add(CheckedListBox14)
        TabPage11.Controls.Add(CheckedListBox13)
        TabPage11.Controls.Add(CheckedListBox12)
        TabPage11.Controls.Add(ListBox6)
        TabPage11.Controls.Add(ListBox2)
        TabPage11.Controls.Add(ListBox1)
        TabPage11.Controls.Add(Label71)
        TabPage11.Controls.Add(ComboBox3)
        TabPage11.Controls.Add(Button40)
        TabPage11.Controls.Add(TreeView1)
        TabPage11.Controls.Add(DriveListBox1)
        TabPage11.Controls.Add(CheckedListBox11)
        TabPage11.Controls.Add(Label65)
        TabPage11.Controls.Add(Label42)
        TabPage11.Controls.Add(ListBox3)
        TabPage11.Location = New System.Drawing.Point(4, 22)
        TabPage11.Name = "TabPage11"
        TabPage11.Size = New System.Drawing.Size(632, 384)
        TabPage11.TabIndex = 1
        TabPage11.Text = "Lecteurs et Répertoires"
        TabPage11.Visible = False
        ListBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ListBox7.Location = New System.Drawing.Point(432, 184)
        ListBox7.Name = "ListBox7"
        ListBox7.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        ListBox7.Size = New System.Drawing.Size(104, 17)
        ListBox7.TabIndex = 62
        ListBox7.Visible = False
        ListBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ListBox4.Location = New System.Drawing.Point(320, 184)
        ListBox4.Name = "ListBox4"
        ListBox4.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        ListBox4.Size = New System.Drawing.Size(104, 17)
        ListBox4.TabIndex = 61
        ListBox4.Visible = False
        CheckedListBox23.Location = New System.Drawing.Point(320, 88)
        CheckedListBox23.Name = "CheckedListBox23"
        CheckedListBox23.Size = New System.Drawing.Size(304, 79)
        CheckedListBox23.TabIndex = 60
        CheckedListBox23.ThreeDCheckBoxes = True
        CheckedListBox22.Location = New System.Drawing.Point(320, 88)
        CheckedListBox22.Name = "CheckedListBox22"
        CheckedListBox22.Size = New System.Drawing.Size(304, 79)
        CheckedListBox22.TabIndex = 59
        CheckedListBox22.ThreeDCheckBoxes = True
        CheckedListBox21.Location = New System.Drawing.Point(320, 88)
        CheckedListBox21.Name = "CheckedListBox21"
        CheckedListBox21.Size = New System.Drawing.Size(304, 79)
        CheckedListBox21.TabIndex = 58
        CheckedListBox21.ThreeDCheckBoxes = True
        CheckedListBox20.Location = New System.Drawing.Point(320, 88)
        CheckedListBox20.Name = "CheckedListBox20"
        CheckedListBox20.Size = New System.Drawing.Size(304, 79)
        CheckedListBox20.TabIndex = 57
        CheckedListBox20.ThreeDCheckBoxes = True
        Label20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Label20.Location = New System.Drawing.Point(320, 48)
        Label20.Name = "Label20"
        Label20.Size = New System.Drawing.Size(304, 32)
        Label20.TabIndex = 56
        Label20.Text = "Sélection des répertoires racines de chaques lecteurs"
        Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        CheckedListBox14.CheckOnClick = True
        CheckedListBox14.Location = New System.Drawing.Point(8, 88)
        CheckedListBox14.Name = "CheckedListBox14"
        CheckedListBox14.Size = New System.Drawing.Size(304, 79)
        CheckedListBox14.TabIndex = 55
        CheckedListBox14.ThreeDCheckBoxes = True
        CheckedListBox13.CheckOnClick = True
        CheckedListBox13.Location = New System.Drawing.Point(8, 88)
        CheckedListBox13.Name = "CheckedListBox13"
        CheckedListBox13.Size = New System.Drawing.Size(304, 79)
        CheckedListBox13.TabIndex = 54
        CheckedListBox13.ThreeDCheckBoxes = True
        CheckedListBox12.CheckOnClick = True
        CheckedListBox12.Location = New System.Drawing.Point(8, 88)
        CheckedListBox12.Name = "CheckedListBox12"
        CheckedListBox12.Size = New System.Drawing.Size(304, 79)
        CheckedListBox12.TabIndex = 53
        CheckedListBox12.ThreeDCheckBoxes = True
        ListBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ListBox6.HorizontalScrollbar = True
        ListBox6.Location = New System.Drawing.Point(320, 216)
        ListBox6.Name = "ListBox6"
        ListBox6.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        ListBox6.Size = New System.Drawing.Size(304, 160)
        ListBox6.TabIndex = 52
        ListBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ListBox2.HorizontalScrollbar = True
        ListBox2.Location = New System.Drawing.Point(320, 216)
        ListBox2.Name = "ListBox2"
        ListBox2.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        ListBox2.Size = New System.Drawing.Size(304, 160)
        ListBox2.TabIndex = 51
        ListBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ListBox1.HorizontalScrollbar = True
        ListBox1.Location = New System.Drawing.Point(320, 216)
        ListBox1.Name = "ListBox1"
        ListBox1.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        ListBox1.Size = New System.Drawing.Size(304, 160)
        ListBox1.TabIndex = 50
        Label71.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label71.ForeColor = System.Drawing.SystemColors.ControlText
        Label71.Location = New System.Drawing.Point(8, 8)
        Label71.Name = "Label71"
        Label71.Size = New System.Drawing.Size(160, 32)
        Label71.TabIndex = 49
        Label71.Text = "Configuration à adopter pour"
        Label71.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ComboBox3.ItemHeight = 13
        ComboBox3.Items.AddRange(New Object() {"Installations", "Downloads", "Surfs", "Disk Watcher"})
        ComboBox3.Location = New System.Drawing.Point(176, 14)
        ComboBox3.Name = "ComboBox3"
        ComboBox3.Size = New System.Drawing.Size(136, 21)
        ComboBox3.TabIndex = 47
        Button40.ForeColor = System.Drawing.SystemColors.ControlText
        Button40.Location = New System.Drawing.Point(608, 192)
        Button40.Name = "Button40"
        Button40.Size = New System.Drawing.Size(16, 15)
        Button40.TabIndex = 45
        TreeView1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeView1.FullRowSelect = True
        TreeView1.ImageIndex = -1
        TreeView1.Location = New System.Drawing.Point(8, 216)
        TreeView1.Name = "TreeView1"
        TreeView1.SelectedImageIndex = -1
        TreeView1.Size = New System.Drawing.Size(304, 160)
        TreeView1.TabIndex = 44
        DriveListBox1.Location = New System.Drawing.Point(464, 16)
        DriveListBox1.Name = "DriveListBox1"
        DriveListBox1.Size = New System.Drawing.Size(120, 21)
        DriveListBox1.TabIndex = 43
        DriveListBox1.Visible = False
        CheckedListBox11.CheckOnClick = True
        CheckedListBox11.Location = New System.Drawing.Point(8, 88)
        CheckedListBox11.Name = "CheckedListBox11"
        CheckedListBox11.RightToLeft = System.Windows.Forms.RightToLeft.No
        CheckedListBox11.Size = New System.Drawing.Size(304, 79)
        CheckedListBox11.TabIndex = 41
        CheckedListBox11.ThreeDCheckBoxes = True
        Label65.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Label65.ForeColor = System.Drawing.SystemColors.ControlText
        Label65.Location = New System.Drawing.Point(8, 48)
        Label65.Name = "Label65"
        Label65.Size = New System.Drawing.Size(304, 32)
        Label65.TabIndex = 40
        Label65.Text = "Sélection des lecteurs à surveiller."
        Label65.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Label42.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Label42.ForeColor = System.Drawing.SystemColors.ControlText
        Label42.Location = New System.Drawing.Point(8, 176)
        Label42.Name = "Label42"
        Label42.Size = New System.Drawing.Size(304, 32)
        Label42.TabIndex = 29
        Label42.Text = "Sélectionner les répertoires à ignorer lors des analyses."
        Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ListBox3.HorizontalScrollbar = True
        ListBox3.Location = New System.Drawing.Point(320, 216)
        ListBox3.Name = "ListBox3"
        ListBox3.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        ListBox3.Size = New System.Drawing.Size(304, 160)
        ListBox3.TabIndex = 16
        TabPage17.Controls.Add(Label89)
        TabPage17.Controls.Add(Button127)
        TabPage17.Controls.Add(TextBox1)
        TabPage17.Controls.Add(Label87)
        TabPage17.Controls.Add(ListView2)
        TabPage17.Controls.Add(CheckedListBox28)
        TabPage17.Controls.Add(Label88)
        TabPage17.Controls.Add(Label86)
        TabPage17.Location = New System.Drawing.Point(4, 22)
        TabPage17.Name = "TabPage17"
        TabPage17.Size = New System.Drawing.Size(632, 384)
        TabPage17.TabIndex = 7
        TabPage17.Text = "Recherche Fichiers"
        Label89.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Label89.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label89.ForeColor = System.Drawing.SystemColors.ControlText
        Label89.Location = New System.Drawing.Point(16, 80)
        Label89.Name = "Label89"
        Label89.Size = New System.Drawing.Size(88, 24)
        Label89.TabIndex = 67
        Label89.Text = "Nom de fichier"
        Label89.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Button127.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button127.ForeColor = System.Drawing.SystemColors.ControlText
        Button127.Location = New System.Drawing.Point(304, 80)
        Button127.Name = "Button127"
        Button127.Size = New System.Drawing.Size(88, 24)
        Button127.TabIndex = 66
        Button127.Text = "Rechercher"
        TextBox1.AcceptsReturn = True
        TextBox1.Location = New System.Drawing.Point(120, 80)
        TextBox1.Name = "TextBox1"
        TextBox1.Size = New System.Drawing.Size(168, 20)
        TextBox1.TabIndex = 65
        TextBox1.Text = ""
        Label87.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Label87.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label87.ForeColor = System.Drawing.SystemColors.ControlText
        Label87.Location = New System.Drawing.Point(16, 136)
        Label87.Name = "Label87"
        Label87.Size = New System.Drawing.Size(120, 32)
        Label87.TabIndex = 64
        Label87.Text = "Fichiers trouvés"
        Label87.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {ColumnHeader6, ColumnHeader7, ColumnHeader10, ColumnHeader2, ColumnHeader9, ColumnHeader11})
        ListView2.ContextMenu = ContextMenu2
        ListView2.FullRowSelect = True
        ListView2.Location = New System.Drawing.Point(16, 176)
        ListView2.Name = "ListView2"
        ListView2.Size = New System.Drawing.Size(600, 192)
        ListView2.TabIndex = 63
        ListView2.View = System.Windows.Forms.View.Details
        ColumnHeader6.Text = "Nom du fichier"
        ColumnHeader6.Width = 100
        ColumnHeader7.Text = "Chemin d'accès"
        ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        ColumnHeader7.Width = 120
        ColumnHeader10.Text = "Date fichier"
        ColumnHeader10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        ColumnHeader10.Width = 100
        ColumnHeader2.Text = "Nom de l'image"
        ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        ColumnHeader2.Width = 100
        ColumnHeader9.Text = "Genre d'image"
        ColumnHeader9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        ColumnHeader9.Width = 100
        ColumnHeader11.Text = "Date image"
        ColumnHeader11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        ColumnHeader11.Width = 100
        CheckedListBox28.CheckOnClick = True
    End Sub
#End Region
End Class
