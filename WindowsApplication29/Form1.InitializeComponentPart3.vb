Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports Microsoft.Win32
Imports System.Reflection.Assembly
Imports System.Data.SqlClient
Imports System.Xml.XPath
Imports System.Xml.Xsl
Imports System.Xml.Schema
Imports System.Security.Permissions
Imports System.Threading.Thread
Imports AxWMPLib
Imports System.ServiceProcess


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Code généré par le Concepteur Windows Form "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()

        Me.TabPage1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Button11, Me.Button10, Me.Button1})
        Me.TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage1.ForeColor = System.Drawing.Color.Transparent
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(632, 384)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Installation"
        '
        'Label10
        '
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(216, 200)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(208, 32)
        Me.Label10.TabIndex = 35
        Me.Label10.Text = "Depuis le panneau de conf.  Windows"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(216, 160)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(208, 32)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "Depuis un CD-Rom"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(216, 120)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(208, 32)
        Me.Label8.TabIndex = 33
        Me.Label8.Text = "Depuis un fichier exécutable"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(24, 160)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(176, 32)
        Me.Label7.TabIndex = 32
        Me.Label7.Text = "Installer le programme"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label58
        '
        Me.Label58.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label58.Location = New System.Drawing.Point(24, 296)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(400, 32)
        Me.Label58.TabIndex = 31
        Me.Label58.Text = "Désactiver la surveillance après l'installation d'un programme"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label83
        '
        Me.Label83.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label83.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label83.Location = New System.Drawing.Point(24, 32)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(400, 32)
        Me.Label83.TabIndex = 30
        Me.Label83.Text = "Activer la surveillance avant l'installation d'un programme"
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button13
        '
        Me.Button13.BackColor = System.Drawing.Color.Transparent
        Me.Button13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button13.Location = New System.Drawing.Point(440, 296)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(120, 32)
        Me.Button13.TabIndex = 10
        Me.Button13.Text = "Arrêter surveillance"
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.Color.Transparent
        Me.Button12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button12.Location = New System.Drawing.Point(440, 200)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(120, 32)
        Me.Button12.TabIndex = 9
        Me.Button12.Text = "Ouvrir"
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.Transparent
        Me.Button11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button11.Location = New System.Drawing.Point(440, 160)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(120, 32)
        Me.Button11.TabIndex = 8
        Me.Button11.Text = "Amorcer"
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.Transparent
        Me.Button10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button10.Location = New System.Drawing.Point(440, 120)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(120, 32)
        Me.Button10.TabIndex = 7
        Me.Button10.Text = "Lancer un (.exe)"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(440, 32)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(120, 32)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Activer surveillance"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label74, Me.Label32, Me.Button26, Me.RichTextBox2, Me.RichTextBox1, Me.Label18, Me.Button19, Me.Label17, Me.ComboBox6, Me.ListView9, Me.Label19, Me.Label11, Me.Label14, Me.Label15, Me.Label16, Me.Button57, Me.Button58, Me.Button59, Me.Button60, Me.Button21, Me.Button20, Me.CheckedListBox1, Me.Button16, Me.Button17, Me.Button18})
        Me.TabPage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage3.ForeColor = System.Drawing.Color.Transparent
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(632, 384)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Désinstallation"
        '
        'Label74
        '
        Me.Label74.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label74.Location = New System.Drawing.Point(512, 16)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(104, 24)
        Me.Label74.TabIndex = 54
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label74.Visible = False
        '
        'Label32
        '
        Me.Label32.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(344, 352)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(192, 24)
        Me.Label32.TabIndex = 53
        Me.Label32.Text = "Extraire les données modifiées"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label32.Visible = False
        '
        'Button26
        '
        Me.Button26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button26.Location = New System.Drawing.Point(544, 352)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(72, 24)
        Me.Button26.TabIndex = 52
        Me.Button26.Text = "Extraire"
        Me.Button26.Visible = False
        '
        'RichTextBox2
        '
        Me.RichTextBox2.Location = New System.Drawing.Point(312, 192)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.ReadOnly = True
        Me.RichTextBox2.Size = New System.Drawing.Size(304, 152)
        Me.RichTextBox2.TabIndex = 51
        Me.RichTextBox2.Text = ""
        Me.RichTextBox2.WordWrap = False
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(8, 192)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(304, 152)
        Me.RichTextBox1.TabIndex = 50
        Me.RichTextBox1.Text = ""
        Me.RichTextBox1.WordWrap = False
        '
        'Label18
        '
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(328, 104)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(168, 32)
        Me.Label18.TabIndex = 49
        Me.Label18.Text = "Depuis Disk Watcher"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button19
        '
        Me.Button19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button19.Location = New System.Drawing.Point(504, 104)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(120, 32)
        Me.Button19.TabIndex = 48
        Me.Button19.Text = "Ouvrir"
        '
        'Label17
        '
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(440, 152)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(176, 32)
        Me.Label17.TabIndex = 46
        Me.Label17.Text = "Nombre d'éléments :"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ComboBox6
        '
        Me.ComboBox6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox6.Items.AddRange(New Object() {"Les valeurs du Registre", "Les données du Registre", "Les Disques Locaux"})
        Me.ComboBox6.Location = New System.Drawing.Point(136, 152)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(256, 21)
        Me.ComboBox6.TabIndex = 45
        '
        'ListView9
        '
        Me.ListView9.CheckBoxes = True
        Me.ListView9.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader36, Me.ColumnHeader37, Me.ColumnHeader40, Me.ColumnHeader38, Me.ColumnHeader39})
        Me.ListView9.ContextMenu = Me.ContextMenu2
        Me.ListView9.FullRowSelect = True
        Me.ListView9.Location = New System.Drawing.Point(8, 192)
        Me.ListView9.Name = "ListView9"
        Me.ListView9.Size = New System.Drawing.Size(608, 152)
        Me.ListView9.TabIndex = 44
        Me.ListView9.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader36
        '
        Me.ColumnHeader36.Text = "Nom"
        Me.ColumnHeader36.Width = 126
        '
        'ColumnHeader37
        '
        Me.ColumnHeader37.Text = "Chemin d'accès"
        Me.ColumnHeader37.Width = 220
        '
        'ColumnHeader40
        '
        Me.ColumnHeader40.Text = "Existe"
        Me.ColumnHeader40.Width = 54
        '
        'ColumnHeader38
        '
        Me.ColumnHeader38.Text = "Définition"
        Me.ColumnHeader38.Width = 71
        '
        'ColumnHeader39
        '
        Me.ColumnHeader39.Text = "Date de création"
        Me.ColumnHeader39.Width = 131
        '
        'Label19
        '
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(8, 352)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(176, 32)
        Me.Label19.TabIndex = 43
        Me.Label19.Text = "Supprimer les fichiers résiduels"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(328, 64)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(168, 32)
        Me.Label11.TabIndex = 39
        Me.Label11.Text = "Depuis Windows"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(8, 104)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(168, 32)
        Me.Label14.TabIndex = 38
        Me.Label14.Text = "Depuis un CD-Rom"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(8, 64)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(168, 32)
        Me.Label15.TabIndex = 37
        Me.Label15.Text = "Depuis un fichier exécutable"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(232, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(168, 32)
        Me.Label16.TabIndex = 36
        Me.Label16.Text = "Désinstaller le programme"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button57
        '
        Me.Button57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button57.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button57.Location = New System.Drawing.Point(400, 168)
        Me.Button57.Name = "Button57"
        Me.Button57.Size = New System.Drawing.Size(16, 15)
        Me.Button57.TabIndex = 34
        '
        'Button58
        '
        Me.Button58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button58.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button58.Location = New System.Drawing.Point(400, 152)
        Me.Button58.Name = "Button58"
        Me.Button58.Size = New System.Drawing.Size(16, 15)
        Me.Button58.TabIndex = 33
        '
        'Button59
        '
        Me.Button59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button59.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button59.Location = New System.Drawing.Point(416, 168)
        Me.Button59.Name = "Button59"
        Me.Button59.Size = New System.Drawing.Size(16, 15)
        Me.Button59.TabIndex = 32
        '
        'Button60
        '
        Me.Button60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button60.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button60.Location = New System.Drawing.Point(416, 152)
        Me.Button60.Name = "Button60"
        Me.Button60.Size = New System.Drawing.Size(16, 15)
        Me.Button60.TabIndex = 31
        '
        'Button21
        '
        Me.Button21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button21.Location = New System.Drawing.Point(192, 352)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(120, 32)
        Me.Button21.TabIndex = 26
        Me.Button21.Text = "Suppression"
        '
        'Button20
        '
        Me.Button20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button20.Location = New System.Drawing.Point(8, 152)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(120, 32)
        Me.Button20.TabIndex = 22
        Me.Button20.Text = "Lire"
        '
        'CheckedListBox1
        '
        Me.CheckedListBox1.CheckOnClick = True
        Me.CheckedListBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckedListBox1.HorizontalScrollbar = True
        Me.CheckedListBox1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckedListBox1.Location = New System.Drawing.Point(8, 192)
        Me.CheckedListBox1.Name = "CheckedListBox1"
        Me.CheckedListBox1.ScrollAlwaysVisible = True
        Me.CheckedListBox1.Size = New System.Drawing.Size(608, 154)
        Me.CheckedListBox1.TabIndex = 17
        Me.CheckedListBox1.ThreeDCheckBoxes = True
        '
        'Button16
        '
        Me.Button16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button16.Location = New System.Drawing.Point(504, 64)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(120, 32)
        Me.Button16.TabIndex = 16
        Me.Button16.Text = "Ouvrir"
        '
        'Button17
        '
        Me.Button17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button17.Location = New System.Drawing.Point(184, 104)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(120, 32)
        Me.Button17.TabIndex = 15
        Me.Button17.Text = "Amorcer"
        '
        'Button18
        '
        Me.Button18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button18.Location = New System.Drawing.Point(184, 64)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(120, 32)
        Me.Button18.TabIndex = 14
        Me.Button18.Text = "Lancer un (.exe)"
        '
        'TabControl5
        '
        Me.TabControl5.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabPage10, Me.TabPage14, Me.TabPage15, Me.TabPage20, Me.TabPage12, Me.TabPage16, Me.TabPage11, Me.TabPage17, Me.TabPage13})
        Me.TabControl5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl5.HotTrack = True
        Me.TabControl5.Location = New System.Drawing.Point(0, 3)
        Me.TabControl5.Name = "TabControl5"
        Me.TabControl5.SelectedIndex = 0
        Me.TabControl5.Size = New System.Drawing.Size(640, 410)
        Me.TabControl5.TabIndex = 4
        '
        'TabPage10
        '
        Me.TabPage10.Controls.AddRange(New System.Windows.Forms.Control() {Me.CheckBox16, Me.Label84, Me.CheckBox2, Me.Label40, Me.CheckBox1, Me.ComboBox2, Me.Button52, Me.Label61, Me.CheckBox15, Me.Button51, Me.Label60, Me.Label53, Me.Label57, Me.Button48, Me.Label56, Me.Button47, Me.Label55, Me.Label47})
        Me.TabPage10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage10.ForeColor = System.Drawing.Color.Transparent
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(632, 384)
        Me.TabPage10.TabIndex = 0
        Me.TabPage10.Text = "Option générales"
        '
        'CheckBox16
        '
        Me.CheckBox16.Location = New System.Drawing.Point(400, 344)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.Size = New System.Drawing.Size(16, 16)
        Me.CheckBox16.TabIndex = 111
        Me.CheckBox16.Text = "CheckBox16"
        '
        'Label84
        '
        Me.Label84.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label84.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label84.Location = New System.Drawing.Point(24, 336)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(360, 32)
        Me.Label84.TabIndex = 110
        Me.Label84.Text = "Créer un raccourci sur le bureau"
        Me.Label84.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(400, 304)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(16, 16)
        Me.CheckBox2.TabIndex = 109
        Me.CheckBox2.Text = "CheckBox2"
        '
        'Label40
        '
        Me.Label40.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(24, 296)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(360, 32)
        Me.Label40.TabIndex = 106
        Me.Label40.Text = "Lancer Disk Watcher en tâche de fond au démarrage"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(400, 264)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(16, 16)
        Me.CheckBox1.TabIndex = 105
        Me.CheckBox1.Text = "CheckBox1"
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox2.Location = New System.Drawing.Point(400, 16)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(120, 24)
        Me.ComboBox2.TabIndex = 33
        '
        'Button52
        '
        Me.Button52.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button52.Location = New System.Drawing.Point(400, 176)
        Me.Button52.Name = "Button52"
        Me.Button52.Size = New System.Drawing.Size(120, 32)
        Me.Button52.TabIndex = 104
        Me.Button52.Text = "Sauvegarder"
        '
        'Label61
        '
        Me.Label61.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label61.Location = New System.Drawing.Point(24, 176)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(360, 32)
        Me.Label61.TabIndex = 103
        Me.Label61.Text = "Sauvegarder les options telles qu'elles sont maintenant"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBox15
        '
        Me.CheckBox15.Location = New System.Drawing.Point(400, 224)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Size = New System.Drawing.Size(16, 16)
        Me.CheckBox15.TabIndex = 102
        Me.CheckBox15.Text = "CheckBox15"
        '
        'Button51
        '
        Me.Button51.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button51.Location = New System.Drawing.Point(400, 136)
        Me.Button51.Name = "Button51"
        Me.Button51.Size = New System.Drawing.Size(120, 32)
        Me.Button51.TabIndex = 101
        Me.Button51.Text = "Rétablir"
        '
        'Label60
        '
        Me.Label60.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label60.Location = New System.Drawing.Point(24, 136)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(360, 32)
        Me.Label60.TabIndex = 100
        Me.Label60.Text = "Rétablir les paramètres sauvegardés lors de la dernère fermeture"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label53
        '
        Me.Label53.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label53.Location = New System.Drawing.Point(24, 216)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(360, 32)
        Me.Label53.TabIndex = 99
        Me.Label53.Text = "Sauvegarder les options lors de la fermeture du programme"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label57
        '
        Me.Label57.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label57.Location = New System.Drawing.Point(24, 256)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(360, 32)
        Me.Label57.TabIndex = 97
        Me.Label57.Text = "Activer les bulles d'aide"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button48
        '
        Me.Button48.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button48.Location = New System.Drawing.Point(400, 56)
        Me.Button48.Name = "Button48"
        Me.Button48.Size = New System.Drawing.Size(120, 32)
        Me.Button48.TabIndex = 96
        Me.Button48.Text = "A propos de..."
        '
        'Label56
        '
        Me.Label56.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label56.Location = New System.Drawing.Point(24, 56)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(360, 32)
        Me.Label56.TabIndex = 95
        Me.Label56.Text = "Informations"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button47
        '
        Me.Button47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button47.Location = New System.Drawing.Point(400, 96)
        Me.Button47.Name = "Button47"
        Me.Button47.Size = New System.Drawing.Size(120, 32)
        Me.Button47.TabIndex = 94
        Me.Button47.Text = "Rétablir"
        '
        'Label55
        '
        Me.Label55.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label55.Location = New System.Drawing.Point(24, 96)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(360, 32)
        Me.Label55.TabIndex = 34
        Me.Label55.Text = "Rétablir les paramètres par défaut"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label47
        '
        Me.Label47.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label47.Location = New System.Drawing.Point(24, 16)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(360, 32)
        Me.Label47.TabIndex = 29
        Me.Label47.Text = "Langue"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage15
        '
        Me.TabPage15.Controls.AddRange(New System.Windows.Forms.Control() {Me.ListView8, Me.ComboBox5, Me.ListView7, Me.Button119, Me.Button49, Me.Label44, Me.CheckedListBox24, Me.CheckBox47, Me.Label85})
        Me.TabPage15.Location = New System.Drawing.Point(4, 22)
        Me.TabPage15.Name = "TabPage15"
        Me.TabPage15.Size = New System.Drawing.Size(632, 384)
        Me.TabPage15.TabIndex = 5
        Me.TabPage15.Text = "Démarrage"
        '
        'ListView8
        '
        Me.ListView8.CheckBoxes = True
        Me.ListView8.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader34, Me.ColumnHeader35})
        Me.ListView8.FullRowSelect = True
        Me.ListView8.Location = New System.Drawing.Point(16, 144)
        Me.ListView8.MultiSelect = False
        Me.ListView8.Name = "ListView8"
        Me.ListView8.Size = New System.Drawing.Size(600, 232)
        Me.ListView8.TabIndex = 101
        Me.ListView8.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader34
        '
        Me.ColumnHeader34.Text = "Nom"
        Me.ColumnHeader34.Width = 128
        '
        'ColumnHeader35
        '
        Me.ColumnHeader35.Text = "Chemin d'accès"
        Me.ColumnHeader35.Width = 468
        '
        'ComboBox5
        '
        Me.ComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox5.Items.AddRange(New Object() {"Tous les utiliateurs", "Utilisateur actuel"})
        Me.ComboBox5.Location = New System.Drawing.Point(376, 112)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(144, 21)
        Me.ComboBox5.TabIndex = 100
        '
        'ListView7
        '
        Me.ListView7.CheckBoxes = True
        Me.ListView7.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader32, Me.ColumnHeader33})
        Me.ListView7.FullRowSelect = True
        Me.ListView7.Location = New System.Drawing.Point(16, 144)
        Me.ListView7.MultiSelect = False
        Me.ListView7.Name = "ListView7"
        Me.ListView7.Size = New System.Drawing.Size(600, 232)
        Me.ListView7.TabIndex = 98
        Me.ListView7.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader32
        '
        Me.ColumnHeader32.Text = "Nom"
        Me.ColumnHeader32.Width = 128
        '
        'ColumnHeader33
        '
        Me.ColumnHeader33.Text = "Chemin d'accès"
        Me.ColumnHeader33.Width = 468
        '
        'Button119
        '
        Me.Button119.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button119.Location = New System.Drawing.Point(528, 104)
        Me.Button119.Name = "Button119"
        Me.Button119.Size = New System.Drawing.Size(64, 32)
        Me.Button119.TabIndex = 94
        Me.Button119.Text = "Refresh"
        '
        'Button49
        '
        Me.Button49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button49.Location = New System.Drawing.Point(600, 120)
        Me.Button49.Name = "Button49"
        Me.Button49.Size = New System.Drawing.Size(16, 15)
        Me.Button49.TabIndex = 67
        '
        'Label44
        '
        Me.Label44.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label44.Location = New System.Drawing.Point(16, 104)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(352, 32)
        Me.Label44.TabIndex = 62
        Me.Label44.Text = "Les programmes suivants se lancent au démarrage de Windows"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckedListBox24
        '
        Me.CheckedListBox24.CheckOnClick = True
        Me.CheckedListBox24.Items.AddRange(New Object() {"Installations", "Téléchargements", "Surfs sur InterNet", "Méthode Disk Watcher"})
        Me.CheckedListBox24.Location = New System.Drawing.Point(472, 16)
        Me.CheckedListBox24.Name = "CheckedListBox24"
        Me.CheckedListBox24.Size = New System.Drawing.Size(144, 64)
        Me.CheckedListBox24.TabIndex = 61
        Me.CheckedListBox24.ThreeDCheckBoxes = True
        '
        'CheckBox47
        '
        Me.CheckBox47.Location = New System.Drawing.Point(488, 24)
        Me.CheckBox47.Name = "CheckBox47"
        Me.CheckBox47.Size = New System.Drawing.Size(16, 16)
        Me.CheckBox47.TabIndex = 41
        Me.CheckBox47.Text = "CheckBox2"
        '
        'Label85
        '
        Me.Label85.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D

    End Sub

#End Region

End Class
