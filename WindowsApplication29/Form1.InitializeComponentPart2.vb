Imports System.XML
Imports System.ComponentModel
Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports System.Net.Mail
Imports System.ServiceProcess
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2()

        '
        'ColumnHeader79
        '
        Me.ColumnHeader79.Width = 71
        '
        'ColumnHeader80
        '
        Me.ColumnHeader80.Text = "Date de création"
        Me.ColumnHeader80.Width = 86
        '
        'ColumnHeader87
        '
        Me.ColumnHeader87.Text = "Site"
        Me.ColumnHeader87.Width = 113
        '
        'ListView15
        '
        Me.ListView15.CheckBoxes = True
        Me.ListView15.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader71, Me.ColumnHeader72, Me.ColumnHeader73, Me.ColumnHeader74, Me.ColumnHeader75, Me.ColumnHeader88})
        Me.ListView15.ContextMenu = Me.ContextMenu2
        Me.ListView15.FullRowSelect = True
        Me.ListView15.Location = New System.Drawing.Point(8, 48)
        Me.ListView15.Name = "ListView15"
        Me.ListView15.Size = New System.Drawing.Size(608, 296)
        Me.ListView15.TabIndex = 107
        Me.ListView15.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader71
        '
        Me.ColumnHeader71.Text = "Nom"
        Me.ColumnHeader71.Width = 126
        '
        'ColumnHeader72
        '
        Me.ColumnHeader72.Text = "Chemin d'accès"
        Me.ColumnHeader72.Width = 164
        '
        'ColumnHeader73
        '
        Me.ColumnHeader73.Text = "Existe"
        Me.ColumnHeader73.Width = 54
        '
        'ColumnHeader74
        '
        Me.ColumnHeader74.Text = "Définition"
        Me.ColumnHeader74.Width = 71
        '
        'ColumnHeader75
        '
        Me.ColumnHeader75.Text = "Date de création"
        Me.ColumnHeader75.Width = 85
        '
        'ColumnHeader88
        '
        Me.ColumnHeader88.Text = "Site"
        Me.ColumnHeader88.Width = 114
        '
        'ListView14
        '
        Me.ListView14.CheckBoxes = True
        Me.ListView14.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader66, Me.ColumnHeader67, Me.ColumnHeader68, Me.ColumnHeader69, Me.ColumnHeader70, Me.ColumnHeader89})
        Me.ListView14.ContextMenu = Me.ContextMenu2
        Me.ListView14.FullRowSelect = True
        Me.ListView14.Location = New System.Drawing.Point(8, 48)
        Me.ListView14.Name = "ListView14"
        Me.ListView14.Size = New System.Drawing.Size(600, 296)
        Me.ListView14.TabIndex = 106
        Me.ListView14.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader66
        '
        Me.ColumnHeader66.Text = "Nom"
        Me.ColumnHeader66.Width = 126
        '
        'ColumnHeader67
        '
        Me.ColumnHeader67.Text = "Chemin d'accès"
        Me.ColumnHeader67.Width = 163
        '
        'ColumnHeader68
        '
        Me.ColumnHeader68.Text = "Existe"
        Me.ColumnHeader68.Width = 54
        '
        'ColumnHeader69
        '
        Me.ColumnHeader69.Text = "Définition"
        Me.ColumnHeader69.Width = 71
        '
        'ColumnHeader70
        '
        Me.ColumnHeader70.Text = "Date de création"
        Me.ColumnHeader70.Width = 86
        '
        'ColumnHeader89
        '
        Me.ColumnHeader89.Text = "Site"
        Me.ColumnHeader89.Width = 114
        '
        'Label25
        '
        Me.Label25.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(8, 352)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(176, 32)
        Me.Label25.TabIndex = 100
        Me.Label25.Text = "Supprimer les fichiers résiduels"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(440, 8)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(176, 32)
        Me.Label13.TabIndex = 99
        Me.Label13.Text = "Nombre d'éléments :"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ComboBox8
        '
        Me.ComboBox8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox8.Items.AddRange(New Object() {"Valeurs du Registre", "Les données du Registre", "Disques locaux", "Cookies", "Fichiers InterNet Temporaires", "Favoris"})
        Me.ComboBox8.Location = New System.Drawing.Point(136, 8)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(256, 21)
        Me.ComboBox8.TabIndex = 98
        '
        'Button73
        '
        Me.Button73.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button73.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button73.Location = New System.Drawing.Point(400, 24)
        Me.Button73.Name = "Button73"
        Me.Button73.Size = New System.Drawing.Size(16, 15)
        Me.Button73.TabIndex = 63
        '
        'Button74
        '
        Me.Button74.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button74.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button74.Location = New System.Drawing.Point(400, 8)
        Me.Button74.Name = "Button74"
        Me.Button74.Size = New System.Drawing.Size(16, 15)
        Me.Button74.TabIndex = 62
        '
        'Button75
        '
        Me.Button75.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button75.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button75.Location = New System.Drawing.Point(416, 24)
        Me.Button75.Name = "Button75"
        Me.Button75.Size = New System.Drawing.Size(16, 15)
        Me.Button75.TabIndex = 61
        '
        'Button76
        '
        Me.Button76.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button76.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button76.Location = New System.Drawing.Point(416, 8)
        Me.Button76.Name = "Button76"
        Me.Button76.Size = New System.Drawing.Size(16, 15)
        Me.Button76.TabIndex = 60
        '
        'Button36
        '
        Me.Button36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button36.Location = New System.Drawing.Point(192, 352)
        Me.Button36.Name = "Button36"
        Me.Button36.Size = New System.Drawing.Size(120, 32)
        Me.Button36.TabIndex = 47
        Me.Button36.Text = "Suppression"
        '
        'Button32
        '
        Me.Button32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button32.Location = New System.Drawing.Point(8, 8)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(120, 32)
        Me.Button32.TabIndex = 42
        Me.Button32.Text = "Lire"
        '
        'CheckedListBox10
        '
        Me.CheckedListBox10.CheckOnClick = True
        Me.CheckedListBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckedListBox10.HorizontalScrollbar = True
        Me.CheckedListBox10.Location = New System.Drawing.Point(8, 48)
        Me.CheckedListBox10.Name = "CheckedListBox10"
        Me.CheckedListBox10.ScrollAlwaysVisible = True
        Me.CheckedListBox10.Size = New System.Drawing.Size(608, 289)
        Me.CheckedListBox10.TabIndex = 34
        Me.CheckedListBox10.ThreeDCheckBoxes = True
        '
        'TabControl6
        '
        Me.TabControl6.Controls.Add(Me.TabPage18)
        Me.TabControl6.Controls.Add(Me.TabPage19)
        Me.TabControl6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl6.HotTrack = True
        Me.TabControl6.Location = New System.Drawing.Point(0, 3)
        Me.TabControl6.Name = "TabControl6"
        Me.TabControl6.SelectedIndex = 0
        Me.TabControl6.Size = New System.Drawing.Size(640, 410)
        Me.TabControl6.TabIndex = 5
        '
        'TabPage18
        '
        Me.TabPage18.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage18.Controls.Add(Me.ListView4)
        Me.TabPage18.Controls.Add(Me.Button41)
        Me.TabPage18.Controls.Add(Me.Label75)
        Me.TabPage18.Controls.Add(Me.Button42)
        Me.TabPage18.Controls.Add(Me.Label76)
        Me.TabPage18.Location = New System.Drawing.Point(4, 22)
        Me.TabPage18.Name = "TabPage18"
        Me.TabPage18.Size = New System.Drawing.Size(632, 384)
        Me.TabPage18.TabIndex = 0
        Me.TabPage18.Text = "Surveillance"
        '
        'ListView4
        '
        Me.ListView4.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader20, Me.ColumnHeader21})
        Me.ListView4.ContextMenu = Me.ContextMenu2
        Me.ListView4.FullRowSelect = True
        Me.ListView4.Location = New System.Drawing.Point(24, 120)
        Me.ListView4.Name = "ListView4"
        Me.ListView4.Size = New System.Drawing.Size(584, 256)
        Me.ListView4.TabIndex = 30
        Me.ListView4.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "Nom du fichier"
        Me.ColumnHeader17.Width = 98
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "Chemin d'accès"
        Me.ColumnHeader18.Width = 237
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "Evénement"
        Me.ColumnHeader19.Width = 76
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "Date événement"
        Me.ColumnHeader20.Width = 108
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "Taille"
        '
        'Button41
        '
        Me.Button41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button41.Location = New System.Drawing.Point(368, 80)
        Me.Button41.Name = "Button41"
        Me.Button41.Size = New System.Drawing.Size(120, 32)
        Me.Button41.TabIndex = 28
        Me.Button41.Text = "Arrêter surveillance"
        '
        'Label75
        '
        Me.Label75.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label75.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label75.Location = New System.Drawing.Point(24, 80)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(328, 32)
        Me.Label75.TabIndex = 27
        Me.Label75.Text = "2. Arrêter la surveillance après l'événement"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button42
        '
        Me.Button42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button42.Location = New System.Drawing.Point(368, 24)
        Me.Button42.Name = "Button42"
        Me.Button42.Size = New System.Drawing.Size(120, 32)
        Me.Button42.TabIndex = 26
        Me.Button42.Text = "Surveiller"
        '
        'Label76
        '
        Me.Label76.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label76.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label76.Location = New System.Drawing.Point(24, 24)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(328, 32)
        Me.Label76.TabIndex = 25
        Me.Label76.Text = "1. Mettre sous surveillance avant un événement"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage19
        '
        Me.TabPage19.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage19.Controls.Add(Me.Label34)
        Me.TabPage19.Controls.Add(Me.Label81)
        Me.TabPage19.Controls.Add(Me.Button28)
        Me.TabPage19.Controls.Add(Me.RichTextBox5)
        Me.TabPage19.Controls.Add(Me.RichTextBox6)
        Me.TabPage19.Controls.Add(Me.Label78)
        Me.TabPage19.Controls.Add(Me.ListView6)
        Me.TabPage19.Controls.Add(Me.ComboBox4)
        Me.TabPage19.Controls.Add(Me.ListView5)
        Me.TabPage19.Controls.Add(Me.Button106)
        Me.TabPage19.Controls.Add(Me.Button107)
        Me.TabPage19.Controls.Add(Me.Button108)
        Me.TabPage19.Controls.Add(Me.Button109)
        Me.TabPage19.Controls.Add(Me.Button110)
        Me.TabPage19.Controls.Add(Me.Label77)
        Me.TabPage19.Controls.Add(Me.Button112)
        Me.TabPage19.Controls.Add(Me.CheckedListBox19)
        Me.TabPage19.Location = New System.Drawing.Point(4, 22)
        Me.TabPage19.Name = "TabPage19"
        Me.TabPage19.Size = New System.Drawing.Size(632, 384)
        Me.TabPage19.TabIndex = 1
        Me.TabPage19.Text = "Contrôle de la surveillance"
        '
        'Label34
        '
        Me.Label34.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(344, 352)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(192, 24)
        Me.Label34.TabIndex = 115
        Me.Label34.Text = "Extraire les données modifiées"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label34.Visible = False
        '
        'Label81
        '
        Me.Label81.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label81.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label81.Location = New System.Drawing.Point(328, 360)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(20, 16)
        Me.Label81.TabIndex = 116
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label81.Visible = False
        '
        'Button28
        '
        Me.Button28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button28.Location = New System.Drawing.Point(544, 352)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(72, 24)
        Me.Button28.TabIndex = 114
        Me.Button28.Text = "Extraire"
        Me.Button28.Visible = False
        '
        'RichTextBox5
        '
        Me.RichTextBox5.Location = New System.Drawing.Point(8, 48)
        Me.RichTextBox5.Name = "RichTextBox5"
        Me.RichTextBox5.ReadOnly = True
        Me.RichTextBox5.Size = New System.Drawing.Size(304, 296)
        Me.RichTextBox5.TabIndex = 99
        Me.RichTextBox5.Text = ""
        Me.RichTextBox5.WordWrap = False
        '
        'RichTextBox6
        '
        Me.RichTextBox6.Location = New System.Drawing.Point(312, 48)
        Me.RichTextBox6.Name = "RichTextBox6"
        Me.RichTextBox6.ReadOnly = True
        Me.RichTextBox6.Size = New System.Drawing.Size(304, 296)
        Me.RichTextBox6.TabIndex = 98
        Me.RichTextBox6.Text = ""
        Me.RichTextBox6.WordWrap = False
        '
        'Label78
        '
        Me.Label78.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label78.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label78.Location = New System.Drawing.Point(440, 8)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(176, 32)
        Me.Label78.TabIndex = 97
        Me.Label78.Text = "Nombre d'éléments :"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ListView6
        '
        Me.ListView6.CheckBoxes = True
        Me.ListView6.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader27, Me.ColumnHeader28, Me.ColumnHeader29, Me.ColumnHeader30, Me.ColumnHeader31})
        Me.ListView6.ContextMenu = Me.ContextMenu2
        Me.ListView6.FullRowSelect = True
        Me.ListView6.Location = New System.Drawing.Point(8, 48)
        Me.ListView6.Name = "ListView6"
        Me.ListView6.Size = New System.Drawing.Size(608, 296)
        Me.ListView6.TabIndex = 96
        Me.ListView6.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader27
        '
        Me.ColumnHeader27.Text = "Nom du fichier"
        Me.ColumnHeader27.Width = 98
        '
        'ColumnHeader28
        '
        Me.ColumnHeader28.Text = "Chemin d'accès"
        Me.ColumnHeader28.Width = 268
        '
        'ColumnHeader29
        '
        Me.ColumnHeader29.Text = "Evénement"
        Me.ColumnHeader29.Width = 76
        '
        'ColumnHeader30
        '
        Me.ColumnHeader30.Text = "Date événement"
        Me.ColumnHeader30.Width = 108
        '
        'ColumnHeader31
        '
        Me.ColumnHeader31.Text = "Taille"
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.Items.AddRange(New Object() {"Registre", "Les données du Registre", "Fichiers Créés/Effacés/Renomés", "Fichiers Modifiés"})
        Me.ComboBox4.Location = New System.Drawing.Point(136, 8)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(256, 21)
        Me.ComboBox4.TabIndex = 95
        '
        'ListView5
        '
        Me.ListView5.CheckBoxes = True
        Me.ListView5.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader22, Me.ColumnHeader23, Me.ColumnHeader24, Me.ColumnHeader25, Me.ColumnHeader26})
        Me.ListView5.ContextMenu = Me.ContextMenu2
        Me.ListView5.FullRowSelect = True
        Me.ListView5.Location = New System.Drawing.Point(8, 48)
        Me.ListView5.Name = "ListView5"
        Me.ListView5.Size = New System.Drawing.Size(608, 296)
        Me.ListView5.TabIndex = 94
        Me.ListView5.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader22
        '
        Me.ColumnHeader22.Text = "Nom du fichier"
        Me.ColumnHeader22.Width = 98
        '
        'ColumnHeader23
        '
        Me.ColumnHeader23.Text = "Chemin d'accès"
        Me.ColumnHeader23.Width = 268
        '
        'ColumnHeader24
        '
        Me.ColumnHeader24.Text = "Evénement"
        Me.ColumnHeader24.Width = 76
        '
        'ColumnHeader25
        '
        Me.ColumnHeader25.Text = "Date événement"
        Me.ColumnHeader25.Width = 108
        '
        'ColumnHeader26
        '
        Me.ColumnHeader26.Text = "Taille"
        '
        'Button106
        '
        Me.Button106.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button106.Location = New System.Drawing.Point(400, 24)
        Me.Button106.Name = "Button106"
        Me.Button106.Size = New System.Drawing.Size(16, 15)
        Me.Button106.TabIndex = 81
        '
        'Button107
        '
        Me.Button107.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button107.Location = New System.Drawing.Point(400, 8)
        Me.Button107.Name = "Button107"
        Me.Button107.Size = New System.Drawing.Size(16, 15)
        Me.Button107.TabIndex = 80
        '
        'Button108
        '
        Me.Button108.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button108.Location = New System.Drawing.Point(416, 24)
        Me.Button108.Name = "Button108"
        Me.Button108.Size = New System.Drawing.Size(16, 15)
        Me.Button108.TabIndex = 79
        '
        'Button109
        '
        Me.Button109.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button109.Location = New System.Drawing.Point(416, 8)
        Me.Button109.Name = "Button109"
        Me.Button109.Size = New System.Drawing.Size(16, 15)
        Me.Button109.TabIndex = 78
        '
        'Button110
        '
        Me.Button110.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button110.Location = New System.Drawing.Point(192, 352)
        Me.Button110.Name = "Button110"
        Me.Button110.Size = New System.Drawing.Size(120, 32)
        Me.Button110.TabIndex = 77
        Me.Button110.Text = "Suppression"
        '
        'Label77
        '
        Me.Label77.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label77.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label77.Location = New System.Drawing.Point(8, 352)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(176, 32)
        Me.Label77.TabIndex = 76
        Me.Label77.Text = "Supprimer les fichiers résiduels"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button112
        '
        Me.Button112.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button112.Location = New System.Drawing.Point(8, 8)
        Me.Button112.Name = "Button112"
        Me.Button112.Size = New System.Drawing.Size(120, 32)
        Me.Button112.TabIndex = 71
        Me.Button112.Text = "Lire"
        '
        'CheckedListBox19
        '
        Me.CheckedListBox19.CheckOnClick = True
        Me.CheckedListBox19.HorizontalScrollbar = True
        Me.CheckedListBox19.Location = New System.Drawing.Point(8, 48)
        Me.CheckedListBox19.Name = "CheckedListBox19"
        Me.CheckedListBox19.ScrollAlwaysVisible = True
        Me.CheckedListBox19.Size = New System.Drawing.Size(608, 289)
        Me.CheckedListBox19.TabIndex = 64
        Me.CheckedListBox19.ThreeDCheckBoxes = True
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.TabPage5)
        Me.TabControl2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl2.HotTrack = True
        Me.TabControl2.Location = New System.Drawing.Point(0, 3)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(640, 410)
        Me.TabControl2.TabIndex = 1
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label28)
        Me.TabPage4.Controls.Add(Me.Button25)
        Me.TabPage4.Controls.Add(Me.Label24)
        Me.TabPage4.Controls.Add(Me.Label23)
        Me.TabPage4.Controls.Add(Me.Button23)
        Me.TabPage4.Controls.Add(Me.Label22)
        Me.TabPage4.Controls.Add(Me.Button22)
        Me.TabPage4.Controls.Add(Me.Label21)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(632, 384)
        Me.TabPage4.TabIndex = 0
        Me.TabPage4.Text = "Download"
        '
        'Label28
        '
        Me.Label28.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(32, 72)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(560, 24)
        Me.Label28.TabIndex = 27
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button25
        '
        Me.Button25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button25.Location = New System.Drawing.Point(368, 296)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(120, 32)
        Me.Button25.TabIndex = 26
        Me.Button25.Text = "Arrêter surveillance"
        '
        'Label24
        '
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(32, 296)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(320, 32)
        Me.Label24.TabIndex = 25
        Me.Label24.Text = "4. Créer une image à la fin du téléchargement."
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(32, 216)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(456, 32)
        Me.Label23.TabIndex = 23
        Me.Label23.Text = "3. Télécharger le fichier désiré depuis votre navigateur"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button23
        '
        Me.Button23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button23.Location = New System.Drawing.Point(368, 40)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(120, 32)
        Me.Button23.TabIndex = 22
        Me.Button23.Text = "Indiquer répertoire"
        '
        'Label22
        '
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(32, 40)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(320, 32)
        Me.Label22.TabIndex = 21
        Me.Label22.Text = "1. Indiquer quel est le répertoire cible."
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button22
        '
        Me.Button22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button22.Location = New System.Drawing.Point(368, 136)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(120, 32)
        Me.Button22.TabIndex = 20
        Me.Button22.Text = "Surveiller"
        '
        'Label21
        '
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(32, 136)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(320, 32)
        Me.Label21.TabIndex = 19
        Me.Label21.Text = "2. Créer une image avant de télécharger."
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Label35)
        Me.TabPage5.Controls.Add(Me.Label80)
        Me.TabPage5.Controls.Add(Me.Button33)
        Me.TabPage5.Controls.Add(Me.RichTextBox7)
        Me.TabPage5.Controls.Add(Me.RichTextBox8)
        Me.TabPage5.Controls.Add(Me.ListView13)
        Me.TabPage5.Controls.Add(Me.Label12)
        Me.TabPage5.Controls.Add(Me.ListView12)
        Me.TabPage5.Controls.Add(Me.ListView11)
        Me.TabPage5.Controls.Add(Me.ListView10)
        Me.TabPage5.Controls.Add(Me.ComboBox7)
        Me.TabPage5.Controls.Add(Me.Button89)
        Me.TabPage5.Controls.Add(Me.Button90)
        Me.TabPage5.Controls.Add(Me.Button91)
        Me.TabPage5.Controls.Add(Me.Button92)
        Me.TabPage5.Controls.Add(Me.Button37)
        Me.TabPage5.Controls.Add(Me.Label36)
        Me.TabPage5.Controls.Add(Me.Button29)
        Me.TabPage5.Controls.Add(Me.CheckedListBox4)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(632, 384)
        Me.TabPage5.TabIndex = 1
        Me.TabPage5.Text = "Contrôle downloads"
        Me.TabPage5.Visible = False
        '
        'Label35
        '
        Me.Label35.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(344, 352)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(192, 24)
        Me.Label35.TabIndex = 117
        Me.Label35.Text = "Extraire les données modifiées"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label35.Visible = False
        '
        'Label80
        '
        Me.Label80.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label80.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label80.Location = New System.Drawing.Point(328, 360)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(32, 16)
        Me.Label80.TabIndex = 118
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label80.Visible = False
        '
        'Button33
        '
        Me.Button33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button33.Location = New System.Drawing.Point(544, 352)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(72, 24)
        Me.Button33.TabIndex = 116
        Me.Button33.Text = "Extraire"
        Me.Button33.Visible = False
        '
        'RichTextBox7
        '
        Me.RichTextBox7.Location = New System.Drawing.Point(8, 48)
        Me.RichTextBox7.Name = "RichTextBox7"
        Me.RichTextBox7.ReadOnly = True
        Me.RichTextBox7.Size = New System.Drawing.Size(304, 296)
        Me.RichTextBox7.TabIndex = 73
        Me.RichTextBox7.Text = ""
        Me.RichTextBox7.WordWrap = False
        '
        'RichTextBox8
        '
        Me.RichTextBox8.Location = New System.Drawing.Point(312, 48)
        Me.RichTextBox8.Name = "RichTextBox8"
        Me.RichTextBox8.ReadOnly = True
        Me.RichTextBox8.Size = New System.Drawing.Size(304, 296)
        Me.RichTextBox8.TabIndex = 72
        Me.RichTextBox8.Text = ""
        Me.RichTextBox8.WordWrap = False
        '
        'ListView13
        '
        Me.ListView13.CheckBoxes = True
        Me.ListView13.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader56, Me.ColumnHeader57, Me.ColumnHeader58, Me.ColumnHeader59, Me.ColumnHeader60, Me.ColumnHeader109})
        Me.ListView13.ContextMenu = Me.ContextMenu2
        Me.ListView13.FullRowSelect = True
        Me.ListView13.Location = New System.Drawing.Point(8, 48)
        Me.ListView13.Name = "ListView13"
        Me.ListView13.Size = New System.Drawing.Size(608, 296)
        Me.ListView13.TabIndex = 71
        Me.ListView13.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader56
        '
        Me.ColumnHeader56.Text = "Nom"
        Me.ColumnHeader56.Width = 126
        '
        'ColumnHeader57
        '
        Me.ColumnHeader57.Text = "Chemin d'accès"
        Me.ColumnHeader57.Width = 220
        '
        'ColumnHeader58
        '
        Me.ColumnHeader58.Text = "Existe"
        Me.ColumnHeader58.Width = 54
        '
        'ColumnHeader59
        '
        Me.ColumnHeader59.Text = "Définition"
        Me.ColumnHeader59.Width = 71
        '
        'ColumnHeader60
        '
        Me.ColumnHeader60.Text = "Date de création"
        Me.ColumnHeader60.Width = 131
        '
        'ColumnHeader109
        '
        Me.ColumnHeader109.Text = "Site"
        '
        'Label12
        '
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(440, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(176, 32)
        Me.Label12.TabIndex = 70
        Me.Label12.Text = "Nombre d'éléments :"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ListView12
        '
        Me.ListView12.CheckBoxes = True
        Me.ListView12.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader51, Me.ColumnHeader52, Me.ColumnHeader53, Me.ColumnHeader54, Me.ColumnHeader55, Me.ColumnHeader108})
        Me.ListView12.ContextMenu = Me.ContextMenu2
        Me.ListView12.FullRowSelect = True
        Me.ListView12.Location = New System.Drawing.Point(8, 48)
        Me.ListView12.Name = "ListView12"
        Me.ListView12.Size = New System.Drawing.Size(600, 296)
        Me.ListView12.TabIndex = 69
        Me.ListView12.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader51
        '
        Me.ColumnHeader51.Text = "Nom"
        Me.ColumnHeader51.Width = 126
        '
        'ColumnHeader52
        '
        Me.ColumnHeader52.Text = "Chemin d'accès"
        Me.ColumnHeader52.Width = 220
        '
        'ColumnHeader53
        '
        Me.ColumnHeader53.Text = "Existe"
        Me.ColumnHeader53.Width = 54
        '
        'ColumnHeader54
        '
        Me.ColumnHeader54.Text = "Définition"
        Me.ColumnHeader54.Width = 71
        '
        'ColumnHeader55
        '
        Me.ColumnHeader55.Text = "Date de création"
        Me.ColumnHeader55.Width = 131
        '
        'ColumnHeader108
        '
        Me.ColumnHeader108.Text = "Site"
        '
        'ListView11
        '
        Me.ListView11.CheckBoxes = True
        Me.ListView11.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader46, Me.ColumnHeader47, Me.ColumnHeader48, Me.ColumnHeader49, Me.ColumnHeader50, Me.ColumnHeader95})
        Me.ListView11.ContextMenu = Me.ContextMenu2
        Me.ListView11.FullRowSelect = True
        Me.ListView11.Location = New System.Drawing.Point(8, 48)
        Me.ListView11.Name = "ListView11"
        Me.ListView11.Size = New System.Drawing.Size(600, 296)
        Me.ListView11.TabIndex = 68
        Me.ListView11.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader46
        '
        Me.ColumnHeader46.Text = "Nom"
        Me.ColumnHeader46.Width = 126
        '
        'ColumnHeader47
        '
        Me.ColumnHeader47.Text = "Chemin d'accès"
        Me.ColumnHeader47.Width = 220
        '
        'ColumnHeader48
        '
        Me.ColumnHeader48.Text = "Existe"
        Me.ColumnHeader48.Width = 54
        '
        'ColumnHeader49
        '
        Me.ColumnHeader49.Text = "Définition"
        Me.ColumnHeader49.Width = 71
        '
        'ColumnHeader50
        '
        Me.ColumnHeader50.Text = "Date de création"
        Me.ColumnHeader50.Width = 131
        '
        'ColumnHeader95
        '
        Me.ColumnHeader95.Text = "Site"
        '
        'ListView10
        '
        Me.ListView10.CheckBoxes = True
        Me.ListView10.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader41, Me.ColumnHeader42, Me.ColumnHeader43, Me.ColumnHeader44, Me.ColumnHeader45, Me.ColumnHeader94})
        Me.ListView10.ContextMenu = Me.ContextMenu2
        Me.ListView10.FullRowSelect = True
        Me.ListView10.Location = New System.Drawing.Point(8, 48)
        Me.ListView10.Name = "ListView10"
        Me.ListView10.Size = New System.Drawing.Size(608, 296)
        Me.ListView10.TabIndex = 67
        Me.ListView10.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader41
        '
        Me.ColumnHeader41.Text = "Nom"
        Me.ColumnHeader41.Width = 126
        '
        'ColumnHeader42
        '
        Me.ColumnHeader42.Text = "Chemin d'accès"
        Me.ColumnHeader42.Width = 220
        '
        'ColumnHeader43
        '
        Me.ColumnHeader43.Text = "Existe"
        Me.ColumnHeader43.Width = 54
        '
        'ColumnHeader44
        '
        Me.ColumnHeader44.Text = "Définition"
        Me.ColumnHeader44.Width = 71
        '
        'ColumnHeader45
        '
        Me.ColumnHeader45.Text = "Date de création"
        Me.ColumnHeader45.Width = 131
        '
        'ColumnHeader94
        '
        Me.ColumnHeader94.Text = "Site"
        '
        'ComboBox7
        '
        Me.ComboBox7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox7.Items.AddRange(New Object() {"Les Valeurs du Registre", "Les données du Registre", "Le Répertoire cible", "Les Fichiers hors cible", "Les Cookies", "Fichiers InterNet Temporaires"})
        Me.ComboBox7.Location = New System.Drawing.Point(136, 8)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(256, 21)
        Me.ComboBox7.TabIndex = 66
        '
        'Button89
        '
        Me.Button89.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button89.Location = New System.Drawing.Point(400, 24)
        Me.Button89.Name = "Button89"
        Me.Button89.Size = New System.Drawing.Size(16, 15)
        Me.Button89.TabIndex = 65
        '
        'Button90
        '
        Me.Button90.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button90.Location = New System.Drawing.Point(400, 8)
        Me.Button90.Name = "Button90"
        Me.Button90.Size = New System.Drawing.Size(16, 15)
        Me.Button90.TabIndex = 64
        '
        'Button91
        '
        Me.Button91.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button91.Location = New System.Drawing.Point(416, 24)
        Me.Button91.Name = "Button91"
        Me.Button91.Size = New System.Drawing.Size(16, 15)
        Me.Button91.TabIndex = 63
        '
        'Button92
        '
        Me.Button92.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button92.Location = New System.Drawing.Point(416, 8)
        Me.Button92.Name = "Button92"
        Me.Button92.Size = New System.Drawing.Size(16, 15)
        Me.Button92.TabIndex = 62
        '
        'Button37
        '
        Me.Button37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button37.Location = New System.Drawing.Point(192, 352)
        Me.Button37.Name = "Button37"
        Me.Button37.Size = New System.Drawing.Size(120, 32)
        Me.Button37.TabIndex = 49
        Me.Button37.Text = "Suppression"
        '
        'Label36
        '
        Me.Label36.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(8, 352)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(176, 32)
        Me.Label36.TabIndex = 48
        Me.Label36.Text = "Supprimer les fichiers résiduels"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button29
        '
        Me.Button29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button29.Location = New System.Drawing.Point(8, 8)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(120, 32)
        Me.Button29.TabIndex = 30
        Me.Button29.Text = "Lire"
        '
        'CheckedListBox4
        '
        Me.CheckedListBox4.CheckOnClick = True
        Me.CheckedListBox4.HorizontalScrollbar = True
        Me.CheckedListBox4.Location = New System.Drawing.Point(8, 48)
        Me.CheckedListBox4.Name = "CheckedListBox4"
        Me.CheckedListBox4.ScrollAlwaysVisible = True
        Me.CheckedListBox4.Size = New System.Drawing.Size(608, 289)
        Me.CheckedListBox4.TabIndex = 22
        Me.CheckedListBox4.ThreeDCheckBoxes = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.HotTrack = True
        Me.TabControl1.Location = New System.Drawing.Point(0, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(640, 410)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label58)
        Me.TabPage1.Controls.Add(Me.Label83)
        Me.TabPage1.Controls.Add(Me.Button13)
        Me.TabPage1.Controls.Add(Me.Button12)
    End Sub

#End Region
End Class
