Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        '
        'Label85
        '
        Me.Label85.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label85.Location = New System.Drawing.Point(16, 32)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(456, 32)
        Me.Label85.TabIndex = 40
        Me.Label85.Text = "Surveiller les programmes qui se lancent automatiquement au démarrage de Windows"
        Me.Label85.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage20
        '
        Me.TabPage20.Controls.Add(Me.CheckedListBox30)
        Me.TabPage20.Controls.Add(Me.Label94)
        Me.TabPage20.Controls.Add(Me.Label90)
        Me.TabPage20.Controls.Add(Me.Button128)
        Me.TabPage20.Controls.Add(Me.TextBox2)
        Me.TabPage20.Controls.Add(Me.Label91)
        Me.TabPage20.Controls.Add(Me.ListView3)
        Me.TabPage20.Controls.Add(Me.CheckedListBox29)
        Me.TabPage20.Controls.Add(Me.Label92)
        Me.TabPage20.Controls.Add(Me.Label93)
        Me.TabPage20.Location = New System.Drawing.Point(4, 22)
        Me.TabPage20.Name = "TabPage20"
        Me.TabPage20.Size = New System.Drawing.Size(632, 384)
        Me.TabPage20.TabIndex = 8
        Me.TabPage20.Text = "Recherche Registre"
        '
        'CheckedListBox30
        '
        Me.CheckedListBox30.CheckOnClick = True
        Me.CheckedListBox30.Items.AddRange(New Object() {"Clés", "Valeurs", "Données"})
        Me.CheckedListBox30.Location = New System.Drawing.Point(120, 96)
        Me.CheckedListBox30.Name = "CheckedListBox30"
        Me.CheckedListBox30.Size = New System.Drawing.Size(96, 49)
        Me.CheckedListBox30.TabIndex = 77
        Me.CheckedListBox30.ThreeDCheckBoxes = True
        '
        'Label94
        '
        Me.Label94.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label94.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label94.Location = New System.Drawing.Point(16, 96)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(96, 24)
        Me.Label94.TabIndex = 76
        Me.Label94.Text = "Rechercher dans"
        Me.Label94.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label90
        '
        Me.Label90.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label90.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label90.Location = New System.Drawing.Point(16, 64)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(88, 24)
        Me.Label90.TabIndex = 75
        Me.Label90.Text = "Nom de fichier"
        Me.Label90.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button128
        '
        Me.Button128.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button128.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button128.Location = New System.Drawing.Point(304, 64)
        Me.Button128.Name = "Button128"
        Me.Button128.Size = New System.Drawing.Size(88, 24)
        Me.Button128.TabIndex = 74
        Me.Button128.Text = "Rechercher"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(120, 64)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(168, 20)
        Me.TextBox2.TabIndex = 73
        Me.TextBox2.Text = ""
        '
        'Label91
        '
        Me.Label91.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label91.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label91.Location = New System.Drawing.Point(16, 152)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(120, 24)
        Me.Label91.TabIndex = 72
        Me.Label91.Text = "Fichiers trouvés"
        Me.Label91.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ListView3
        '
        Me.ListView3.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader8, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16})
        Me.ListView3.FullRowSelect = True
        Me.ListView3.Location = New System.Drawing.Point(16, 183)
        Me.ListView3.Name = "ListView3"
        Me.ListView3.Size = New System.Drawing.Size(600, 192)
        Me.ListView3.TabIndex = 71
        Me.ListView3.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Nom"
        Me.ColumnHeader8.Width = 100
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Chemin d'accès"
        Me.ColumnHeader12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader12.Width = 120
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Définition"
        Me.ColumnHeader13.Width = 80
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Nom de l'image"
        Me.ColumnHeader14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader14.Width = 100
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Genre d'image"
        Me.ColumnHeader15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader15.Width = 100
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Date image"
        Me.ColumnHeader16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader16.Width = 100
        '
        'CheckedListBox29
        '
        Me.CheckedListBox29.CheckOnClick = True
        Me.CheckedListBox29.Items.AddRange(New Object() {"Installations", "Téléchargements", "Surfs sur InterNet", "Méthode Disk Watcher"})
        Me.CheckedListBox29.Location = New System.Drawing.Point(472, 15)
        Me.CheckedListBox29.Name = "CheckedListBox29"
        Me.CheckedListBox29.Size = New System.Drawing.Size(144, 64)
        Me.CheckedListBox29.TabIndex = 70
        Me.CheckedListBox29.ThreeDCheckBoxes = True
        '
        'Label92
        '
        Me.Label92.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label92.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label92.Location = New System.Drawing.Point(352, 15)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(112, 32)
        Me.Label92.TabIndex = 69
        Me.Label92.Text = "Lieux de recherche"
        Me.Label92.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label93
        '
        Me.Label93.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label93.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label93.Location = New System.Drawing.Point(16, 15)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(328, 32)
        Me.Label93.TabIndex = 68
        Me.Label93.Text = "Rechercher un nom de fichier dans les images Disk Watcher"
        Me.Label93.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage14
        '
        Me.TabPage14.BackColor = System.Drawing.Color.Transparent
        Me.TabPage14.Controls.Add(Me.CheckedListBox6)
        Me.TabPage14.Controls.Add(Me.CheckedListBox5)
        Me.TabPage14.Controls.Add(Me.CheckedListBox3)
        Me.TabPage14.Controls.Add(Me.CheckedListBox2)
        Me.TabPage14.Controls.Add(Me.CheckBox12)
        Me.TabPage14.Controls.Add(Me.CheckBox4)
        Me.TabPage14.Controls.Add(Me.CheckBox8)
        Me.TabPage14.Controls.Add(Me.Panel8)
        Me.TabPage14.Controls.Add(Me.Panel9)
        Me.TabPage14.Controls.Add(Me.Panel14)
        Me.TabPage14.Controls.Add(Me.Label31)
        Me.TabPage14.Controls.Add(Me.Label82)
        Me.TabPage14.Controls.Add(Me.CheckBox35)
        Me.TabPage14.Controls.Add(Me.Panel75)
        Me.TabPage14.Controls.Add(Me.CheckBox36)
        Me.TabPage14.Controls.Add(Me.Panel76)
        Me.TabPage14.Controls.Add(Me.CheckBox37)
        Me.TabPage14.Controls.Add(Me.CheckBox38)
        Me.TabPage14.Controls.Add(Me.CheckBox39)
        Me.TabPage14.Controls.Add(Me.CheckBox40)
        Me.TabPage14.Controls.Add(Me.Panel77)
        Me.TabPage14.Controls.Add(Me.Panel78)
        Me.TabPage14.Controls.Add(Me.Panel79)
        Me.TabPage14.Controls.Add(Me.Panel80)
        Me.TabPage14.Controls.Add(Me.Label73)
        Me.TabPage14.Controls.Add(Me.Label69)
        Me.TabPage14.Controls.Add(Me.Label68)
        Me.TabPage14.Controls.Add(Me.Label51)
        Me.TabPage14.Controls.Add(Me.CheckBox21)
        Me.TabPage14.Controls.Add(Me.CheckBox22)
        Me.TabPage14.Controls.Add(Me.CheckBox23)
        Me.TabPage14.Controls.Add(Me.Panel37)
        Me.TabPage14.Controls.Add(Me.Panel38)
        Me.TabPage14.Controls.Add(Me.Panel39)
        Me.TabPage14.Controls.Add(Me.Label62)
        Me.TabPage14.Controls.Add(Me.Label59)
        Me.TabPage14.Controls.Add(Me.Label4)
        Me.TabPage14.Controls.Add(Me.CheckBox17)
        Me.TabPage14.Controls.Add(Me.CheckBox18)
        Me.TabPage14.Controls.Add(Me.CheckBox19)
        Me.TabPage14.Controls.Add(Me.Panel28)
        Me.TabPage14.Controls.Add(Me.Panel29)
        Me.TabPage14.Controls.Add(Me.Panel30)
        Me.TabPage14.Controls.Add(Me.Label54)
        Me.TabPage14.Controls.Add(Me.Button46)
        Me.TabPage14.Controls.Add(Me.Button39)
        Me.TabPage14.Controls.Add(Me.Label50)
        Me.TabPage14.Controls.Add(Me.Label49)
        Me.TabPage14.Controls.Add(Me.Label48)
        Me.TabPage14.Controls.Add(Me.CheckBox11)
        Me.TabPage14.Controls.Add(Me.CheckBox13)
        Me.TabPage14.Controls.Add(Me.CheckBox14)
        Me.TabPage14.Controls.Add(Me.CheckBox3)
        Me.TabPage14.Controls.Add(Me.CheckBox5)
        Me.TabPage14.Controls.Add(Me.CheckBox6)
        Me.TabPage14.Controls.Add(Me.CheckBox7)
        Me.TabPage14.Controls.Add(Me.CheckBox9)
        Me.TabPage14.Controls.Add(Me.CheckBox10)
        Me.TabPage14.Controls.Add(Me.Label39)
        Me.TabPage14.Controls.Add(Me.Label45)
        Me.TabPage14.Controls.Add(Me.Label46)
        Me.TabPage14.Controls.Add(Me.Label52)
        Me.TabPage14.Controls.Add(Me.Panel4)
        Me.TabPage14.Controls.Add(Me.Panel5)
        Me.TabPage14.Controls.Add(Me.Panel6)
        Me.TabPage14.Controls.Add(Me.Panel7)
        Me.TabPage14.Controls.Add(Me.Panel10)
        Me.TabPage14.Controls.Add(Me.Panel11)
        Me.TabPage14.Controls.Add(Me.Panel12)
        Me.TabPage14.Controls.Add(Me.Panel13)
        Me.TabPage14.Controls.Add(Me.Panel15)
        Me.TabPage14.Location = New System.Drawing.Point(4, 22)
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage14.Size = New System.Drawing.Size(632, 384)
        Me.TabPage14.TabIndex = 4
        Me.TabPage14.Text = "Scan"
        '
        'CheckedListBox6
        '
        Me.CheckedListBox6.CheckOnClick = True
        Me.CheckedListBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckedListBox6.Items.AddRange(New Object() {"H_CR", "H_CU", "H_LM", "H_US", "H_CF"})
        Me.CheckedListBox6.Location = New System.Drawing.Point(536, 144)
        Me.CheckedListBox6.Name = "CheckedListBox6"
        Me.CheckedListBox6.Size = New System.Drawing.Size(72, 30)
        Me.CheckedListBox6.TabIndex = 145
        Me.CheckedListBox6.ThreeDCheckBoxes = True
        '
        'CheckedListBox5
        '
        Me.CheckedListBox5.CheckOnClick = True
        Me.CheckedListBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckedListBox5.Items.AddRange(New Object() {"H_CR", "H_CU", "H_LM", "H_US", "H_CF"})
        Me.CheckedListBox5.Location = New System.Drawing.Point(464, 144)
        Me.CheckedListBox5.Name = "CheckedListBox5"
        Me.CheckedListBox5.Size = New System.Drawing.Size(72, 30)
        Me.CheckedListBox5.TabIndex = 144
        Me.CheckedListBox5.ThreeDCheckBoxes = True
        '
        'CheckedListBox3
        '
        Me.CheckedListBox3.CheckOnClick = True
        Me.CheckedListBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckedListBox3.Items.AddRange(New Object() {"H_CR", "H_CU", "H_LM", "H_US", "H_CF"})
        Me.CheckedListBox3.Location = New System.Drawing.Point(392, 144)
        Me.CheckedListBox3.Name = "CheckedListBox3"
        Me.CheckedListBox3.Size = New System.Drawing.Size(72, 30)
        Me.CheckedListBox3.TabIndex = 143
        Me.CheckedListBox3.ThreeDCheckBoxes = True
        '
        'CheckedListBox2
        '
        Me.CheckedListBox2.CheckOnClick = True
        Me.CheckedListBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckedListBox2.Items.AddRange(New Object() {"H_CR", "H_CU", "H_LM", "H_US", "H_CF"})
        Me.CheckedListBox2.Location = New System.Drawing.Point(320, 144)
        Me.CheckedListBox2.Name = "CheckedListBox2"
        Me.CheckedListBox2.Size = New System.Drawing.Size(72, 30)
        Me.CheckedListBox2.TabIndex = 142
        Me.CheckedListBox2.ThreeDCheckBoxes = True
        '
        'CheckBox12
        '
        Me.CheckBox12.Location = New System.Drawing.Point(496, 120)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(16, 16)
        Me.CheckBox12.TabIndex = 67
        Me.CheckBox12.Text = "CheckBox12"
        '
        'CheckBox4
        '
        Me.CheckBox4.Location = New System.Drawing.Point(424, 120)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(16, 16)
        Me.CheckBox4.TabIndex = 63
        Me.CheckBox4.Text = "CheckBox4"
        '
        'CheckBox8
        '
        Me.CheckBox8.Location = New System.Drawing.Point(352, 120)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(16, 16)
        Me.CheckBox8.TabIndex = 59
        Me.CheckBox8.Text = "CheckBox8"
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel8.Location = New System.Drawing.Point(320, 112)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(72, 32)
        Me.Panel8.TabIndex = 76
        '
        'Panel9
        '
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel9.Location = New System.Drawing.Point(392, 112)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(72, 32)
        Me.Panel9.TabIndex = 77
        '
        'Panel14
        '
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel14.Location = New System.Drawing.Point(464, 112)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(72, 32)
        Me.Panel14.TabIndex = 82
        '
        'Label31
        '
        Me.Label31.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(16, 144)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(304, 32)
        Me.Label31.TabIndex = 141
        Me.Label31.Text = "Cochez les clés que vous voulez faire surveiller"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label82
        '
        Me.Label82.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label82.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label82.Location = New System.Drawing.Point(432, 360)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(176, 16)
        Me.Label82.TabIndex = 140
        Me.Label82.Text = "Watch :"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBox35
        '
        Me.CheckBox35.Enabled = False
        Me.CheckBox35.Location = New System.Drawing.Point(568, 256)
        Me.CheckBox35.Name = "CheckBox35"
        Me.CheckBox35.Size = New System.Drawing.Size(16, 16)
        Me.CheckBox35.TabIndex = 138
        Me.CheckBox35.Text = "CheckBox35"
        '
        'Panel75
        '
        Me.Panel75.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel75.Location = New System.Drawing.Point(536, 248)
        Me.Panel75.Name = "Panel75"
        Me.Panel75.Size = New System.Drawing.Size(72, 32)
        Me.Panel75.TabIndex = 139
        '
        'CheckBox36
        '
        Me.CheckBox36.Location = New System.Drawing.Point(568, 224)
        Me.CheckBox36.Name = "CheckBox36"
        Me.CheckBox36.Size = New System.Drawing.Size(16, 16)
        Me.CheckBox36.TabIndex = 136
        Me.CheckBox36.Text = "CheckBox36"
        '
        'Panel76
        '
        Me.Panel76.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel76.Location = New System.Drawing.Point(536, 216)
        Me.Panel76.Name = "Panel76"
        Me.Panel76.Size = New System.Drawing.Size(72, 32)
        Me.Panel76.TabIndex = 137
        '
        'CheckBox37
        '
        Me.CheckBox37.Location = New System.Drawing.Point(568, 192)
        Me.CheckBox37.Name = "CheckBox37"
        Me.CheckBox37.Size = New System.Drawing.Size(16, 16)
        Me.CheckBox37.TabIndex = 131
        Me.CheckBox37.Text = "CheckBox37"
        '
        'CheckBox38
        '
        Me.CheckBox38.Location = New System.Drawing.Point(568, 120)
        Me.CheckBox38.Name = "CheckBox38"
        Me.CheckBox38.Size = New System.Drawing.Size(16, 16)
        Me.CheckBox38.TabIndex = 130
        Me.CheckBox38.Text = "CheckBox38"
        '
        'CheckBox39
        '
        Me.CheckBox39.Location = New System.Drawing.Point(568, 88)
        Me.CheckBox39.Name = "CheckBox39"
        Me.CheckBox39.Size = New System.Drawing.Size(16, 16)
        Me.CheckBox39.TabIndex = 129
        Me.CheckBox39.Text = "CheckBox39"
        '
        'CheckBox40
        '
        Me.CheckBox40.Location = New System.Drawing.Point(568, 56)
        Me.CheckBox40.Name = "CheckBox40"
        Me.CheckBox40.Size = New System.Drawing.Size(16, 16)
        Me.CheckBox40.TabIndex = 128
        Me.CheckBox40.Text = "CheckBox40"
        '
        'Panel77
        '
        Me.Panel77.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel77.Location = New System.Drawing.Point(536, 48)
        Me.Panel77.Name = "Panel77"
        Me.Panel77.Size = New System.Drawing.Size(72, 32)
        Me.Panel77.TabIndex = 132
        '
        'Panel78
        '
        Me.Panel78.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel78.Location = New System.Drawing.Point(536, 80)
        Me.Panel78.Name = "Panel78"
        Me.Panel78.Size = New System.Drawing.Size(72, 32)
        Me.Panel78.TabIndex = 133
        '
        'Panel79
        '
        Me.Panel79.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel79.Location = New System.Drawing.Point(536, 112)
        Me.Panel79.Name = "Panel79"
        Me.Panel79.Size = New System.Drawing.Size(72, 32)
        Me.Panel79.TabIndex = 134
        '
        'Panel80
        '
        Me.Panel80.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel80.Location = New System.Drawing.Point(536, 184)
        Me.Panel80.Name = "Panel80"
        Me.Panel80.Size = New System.Drawing.Size(72, 32)
        Me.Panel80.TabIndex = 135
        '
        'Label73
        '
        Me.Label73.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label73.Location = New System.Drawing.Point(536, 16)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(72, 32)
        Me.Label73.TabIndex = 122
        Me.Label73.Text = "Watch"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label69
        '
        Me.Label69.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label69.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label69.Location = New System.Drawing.Point(432, 344)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(176, 16)
        Me.Label69.TabIndex = 121
        Me.Label69.Text = "Surf :"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label68
        '
        Me.Label68.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label68.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label68.Location = New System.Drawing.Point(432, 328)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(176, 16)
        Me.Label68.TabIndex = 120
        Me.Label68.Text = "Downloads :"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label51
        '
        Me.Label51.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label51.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label51.Location = New System.Drawing.Point(432, 312)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(176, 16)
        Me.Label51.TabIndex = 119
        Me.Label51.Text = "Installations :"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBox21
        '
        Me.CheckBox21.Location = New System.Drawing.Point(496, 256)
        Me.CheckBox21.Name = "CheckBox21"
        Me.CheckBox21.Size = New System.Drawing.Size(16, 16)
        Me.CheckBox21.TabIndex = 112
        Me.CheckBox21.Text = "CheckBox21"
        '
        'CheckBox22
        '
        Me.CheckBox22.Location = New System.Drawing.Point(424, 256)
        Me.CheckBox22.Name = "CheckBox22"
        Me.CheckBox22.Size = New System.Drawing.Size(16, 16)
        Me.CheckBox22.TabIndex = 111
        Me.CheckBox22.Text = "CheckBox22"
        '
        'CheckBox23
        '
        Me.CheckBox23.Location = New System.Drawing.Point(352, 256)
        Me.CheckBox23.Name = "CheckBox23"
        Me.CheckBox23.Size = New System.Drawing.Size(16, 16)
        Me.CheckBox23.TabIndex = 110
        Me.CheckBox23.Text = "CheckBox23"
        '
        'Panel37
        '
        Me.Panel37.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel37.Location = New System.Drawing.Point(320, 248)
        Me.Panel37.Name = "Panel37"
        Me.Panel37.Size = New System.Drawing.Size(72, 32)
        Me.Panel37.TabIndex = 113
        '
        'Panel38
        '
        Me.Panel38.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel38.Location = New System.Drawing.Point(392, 248)
        Me.Panel38.Name = "Panel38"
        Me.Panel38.Size = New System.Drawing.Size(72, 32)
        Me.Panel38.TabIndex = 114
        '
        'Panel39
        '
        Me.Panel39.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel39.Location = New System.Drawing.Point(464, 248)
        Me.Panel39.Name = "Panel39"
        Me.Panel39.Size = New System.Drawing.Size(72, 32)
        Me.Panel39.TabIndex = 115
        '
        'Label62
        '
        Me.Label62.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label62.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label62.Location = New System.Drawing.Point(16, 248)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(304, 32)
        Me.Label62.TabIndex = 109
        Me.Label62.Text = "Surveiller avec la méthode du scan"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label59
        '
        Me.Label59.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label59.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label59.Location = New System.Drawing.Point(352, 328)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(56, 32)
        Me.Label59.TabIndex = 106
        Me.Label59.Text = "Temps :"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(16, 328)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(312, 32)
        Me.Label4.TabIndex = 105
        Me.Label4.Text = "Estimation du temps nécessaire à la création d'une image"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBox17
        '
        Me.CheckBox17.Location = New System.Drawing.Point(496, 224)
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.Size = New System.Drawing.Size(16, 16)
        Me.CheckBox17.TabIndex = 98
        Me.CheckBox17.Text = "CheckBox17"
        '
        'CheckBox18
        '
        Me.CheckBox18.Location = New System.Drawing.Point(424, 224)
        Me.CheckBox18.Name = "CheckBox18"
        Me.CheckBox18.Size = New System.Drawing.Size(16, 16)
        Me.CheckBox18.TabIndex = 97
        Me.CheckBox18.Text = "CheckBox18"
        '
        'CheckBox19
        '
        Me.CheckBox19.Location = New System.Drawing.Point(352, 224)
        Me.CheckBox19.Name = "CheckBox19"
        Me.CheckBox19.Size = New System.Drawing.Size(16, 16)
        Me.CheckBox19.TabIndex = 96
        Me.CheckBox19.Text = "CheckBox19"
        '
        'Panel28
        '
        Me.Panel28.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel28.Location = New System.Drawing.Point(320, 216)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(72, 32)
        Me.Panel28.TabIndex = 99
        '
        'Panel29
        '
        Me.Panel29.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel29.Location = New System.Drawing.Point(392, 216)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(72, 32)
        Me.Panel29.TabIndex = 100
        '
        'Panel30
        '
        Me.Panel30.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel30.Location = New System.Drawing.Point(464, 216)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(72, 32)
        Me.Panel30.TabIndex = 101
        '
        'Label54
        '
        Me.Label54.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label54.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label54.Location = New System.Drawing.Point(16, 216)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(304, 32)
        Me.Label54.TabIndex = 95
        Me.Label54.Text = "Surveiller avec la méthode événementielle"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button46
        '
        Me.Button46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button46.Location = New System.Drawing.Point(464, 280)
        Me.Button46.Name = "Button46"
        Me.Button46.Size = New System.Drawing.Size(144, 24)
        Me.Button46.TabIndex = 94
        Me.Button46.Text = "Tout deflager"
        '
        'Button39
        '
        Me.Button39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button39.Location = New System.Drawing.Point(320, 280)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(144, 24)
        Me.Button39.TabIndex = 93
        Me.Button39.Text = "Tout flager"
        '
        'Label50
        '
        Me.Label50.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label50.Location = New System.Drawing.Point(464, 16)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(72, 32)
        Me.Label50.TabIndex = 71
        Me.Label50.Text = "Surf"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label49
        '
        Me.Label49.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label49.Location = New System.Drawing.Point(392, 16)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(80, 32)
        Me.Label49.TabIndex = 70
        Me.Label49.Text = "Download"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label48
        '
        Me.Label48.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label48.Location = New System.Drawing.Point(320, 16)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(72, 32)
        Me.Label48.TabIndex = 69
        Me.Label48.Text = "Installations"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CheckBox11
        '
        Me.CheckBox11.Location = New System.Drawing.Point(496, 192)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(16, 16)
        Me.CheckBox11.TabIndex = 68
        Me.CheckBox11.Text = "CheckBox11"
        '
        'CheckBox13
        '
        Me.CheckBox13.Location = New System.Drawing.Point(496, 88)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(16, 16)
        Me.CheckBox13.TabIndex = 66
        Me.CheckBox13.Text = "CheckBox13"
        '
        'CheckBox14
        '
        Me.CheckBox14.Location = New System.Drawing.Point(496, 56)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(16, 16)
        Me.CheckBox14.TabIndex = 65
        Me.CheckBox14.Text = "CheckBox14"
        '
        'CheckBox3
        '
        Me.CheckBox3.Location = New System.Drawing.Point(424, 192)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(16, 16)
        Me.CheckBox3.TabIndex = 64
        Me.CheckBox3.Text = "CheckBox3"
        '
        'CheckBox5
        '
        Me.CheckBox5.Location = New System.Drawing.Point(424, 88)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(16, 16)
        Me.CheckBox5.TabIndex = 62
        Me.CheckBox5.Text = "CheckBox5"
        '
        'CheckBox6
        '
        Me.CheckBox6.Location = New System.Drawing.Point(424, 56)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(16, 16)
        Me.CheckBox6.TabIndex = 61
        Me.CheckBox6.Text = "CheckBox6"
        '
        'CheckBox7
        '
        Me.CheckBox7.Location = New System.Drawing.Point(352, 192)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(16, 16)
        Me.CheckBox7.TabIndex = 60
        Me.CheckBox7.Text = "CheckBox7"
        '
        'CheckBox9
        '
        Me.CheckBox9.Location = New System.Drawing.Point(352, 88)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(16, 16)
        Me.CheckBox9.TabIndex = 58
        Me.CheckBox9.Text = "CheckBox9"
        '
        'CheckBox10
        '
        Me.CheckBox10.Location = New System.Drawing.Point(352, 56)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(16, 16)
        Me.CheckBox10.TabIndex = 57
        Me.CheckBox10.Text = "CheckBox10"
        '
        'Label39
        '
        Me.Label39.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(16, 184)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(304, 32)
        Me.Label39.TabIndex = 56
        Me.Label39.Text = "Surveiller les Dossiers et les Fichiers"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label45
        '
        Me.Label45.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label45.Location = New System.Drawing.Point(16, 112)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(304, 32)
        Me.Label45.TabIndex = 55
        Me.Label45.Text = "Surveiller les Données du Registre de Windows"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label46
        '
        Me.Label46.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Location = New System.Drawing.Point(16, 80)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(304, 32)
        Me.Label46.TabIndex = 54
        Me.Label46.Text = "Surveiller les Valeurs du Registre de Windows"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label52
        '
        Me.Label52.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label52.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label52.Location = New System.Drawing.Point(16, 48)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(304, 32)
        Me.Label52.TabIndex = 53
        Me.Label52.Text = "Surveiller les Clés du Registre de Windows"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Location = New System.Drawing.Point(320, 48)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(72, 32)
        Me.Panel4.TabIndex = 72
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel5.Location = New System.Drawing.Point(392, 48)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(72, 32)
        Me.Panel5.TabIndex = 73
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel6.Location = New System.Drawing.Point(320, 80)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(72, 32)
        Me.Panel6.TabIndex = 74
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel7.Location = New System.Drawing.Point(392, 80)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(72, 32)
        Me.Panel7.TabIndex = 75
        '
        'Panel10
        '
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel10.Location = New System.Drawing.Point(320, 184)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(72, 32)
        Me.Panel10.TabIndex = 78
    End Sub

End Class
