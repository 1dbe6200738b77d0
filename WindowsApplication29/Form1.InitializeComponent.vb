Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ColumnHeader66 = New System.Windows.Forms.ColumnHeader
        Me.ListView14 = New System.Windows.Forms.ListView
        Me.ColumnHeader107 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader106 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader105 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader104 = New System.Windows.Forms.ColumnHeader
        Me.ListView21 = New System.Windows.Forms.ListView
        Me.ColumnHeader103 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader102 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader101 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader100 = New System.Windows.Forms.ColumnHeader
        Me.ListView20 = New System.Windows.Forms.ListView
        Me.Label18 = New System.Windows.Forms.Label
        Me.ColumnHeader99 = New System.Windows.Forms.ColumnHeader
        Me.Label17 = New System.Windows.Forms.Label
        Me.ColumnHeader98 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader97 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader96 = New System.Windows.Forms.ColumnHeader
        Me.ListView19 = New System.Windows.Forms.ListView
        Me.Label12 = New System.Windows.Forms.Label
        Me.CheckedListBox2 = New System.Windows.Forms.CheckedListBox
        Me.MenuItem36 = New System.Windows.Forms.MenuItem
        Me.MenuItem34 = New System.Windows.Forms.MenuItem
        Me.MenuItem33 = New System.Windows.Forms.MenuItem
        Me.MenuItem32 = New System.Windows.Forms.MenuItem
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.MenuItem31 = New System.Windows.Forms.MenuItem
        Me.ColumnHeader68 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader69 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader70 = New System.Windows.Forms.ColumnHeader
        Me.ListView15 = New System.Windows.Forms.ListView
        Me.MenuItem30 = New System.Windows.Forms.MenuItem
        Me.ColumnHeader71 = New System.Windows.Forms.ColumnHeader
        Me.ListBox3 = New System.Windows.Forms.ListBox
        Me.MenuItem29 = New System.Windows.Forms.MenuItem
        Me.MenuItem28 = New System.Windows.Forms.MenuItem
        Me.MenuItem26 = New System.Windows.Forms.MenuItem
        Me.MenuItem25 = New System.Windows.Forms.MenuItem
        Me.MenuItem24 = New System.Windows.Forms.MenuItem
        Me.MenuItem23 = New System.Windows.Forms.MenuItem
        Me.MenuItem22 = New System.Windows.Forms.MenuItem
        Me.ContextMenu2 = New System.Windows.Forms.ContextMenu
        Me.Label27 = New System.Windows.Forms.Label
        Me.ColumnHeader72 = New System.Windows.Forms.ColumnHeader
        Me.CheckBox20 = New System.Windows.Forms.CheckBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.ComboBox8 = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.ColumnHeader61 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader62 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader63 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader64 = New System.Windows.Forms.ColumnHeader
        Me.ListBox2 = New System.Windows.Forms.ListBox
        Me.ColumnHeader65 = New System.Windows.Forms.ColumnHeader
        Me.CheckedListBox10 = New System.Windows.Forms.CheckedListBox
        Me.Button32 = New System.Windows.Forms.Button
        Me.Button36 = New System.Windows.Forms.Button
        Me.Button76 = New System.Windows.Forms.Button
        Me.Button75 = New System.Windows.Forms.Button
        Me.Button74 = New System.Windows.Forms.Button
        Me.Button73 = New System.Windows.Forms.Button
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.ColumnHeader73 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader60 = New System.Windows.Forms.ColumnHeader
        Me.ListBox4 = New System.Windows.Forms.ListBox
        Me.ColumnHeader74 = New System.Windows.Forms.ColumnHeader
        Me.ListBox5 = New System.Windows.Forms.ListBox
        Me.ColumnHeader59 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader75 = New System.Windows.Forms.ColumnHeader
        Me.Button3 = New System.Windows.Forms.Button
        Me.ListView16 = New System.Windows.Forms.ListView
        Me.ColumnHeader58 = New System.Windows.Forms.ColumnHeader
        Me.ListBox6 = New System.Windows.Forms.ListBox
        Me.ColumnHeader76 = New System.Windows.Forms.ColumnHeader
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.ColumnHeader57 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader77 = New System.Windows.Forms.ColumnHeader
        Me.Button4 = New System.Windows.Forms.Button
        Me.ColumnHeader78 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader56 = New System.Windows.Forms.ColumnHeader
        Me.ListBox7 = New System.Windows.Forms.ListBox
        Me.ColumnHeader79 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader80 = New System.Windows.Forms.ColumnHeader
        Me.ListView13 = New System.Windows.Forms.ListView
        Me.ListView17 = New System.Windows.Forms.ListView
        Me.ColumnHeader81 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader82 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader55 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader83 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader84 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader85 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader54 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader86 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader87 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader88 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader53 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader89 = New System.Windows.Forms.ColumnHeader
        Me.Label28 = New System.Windows.Forms.Label
        Me.MenuItem35 = New System.Windows.Forms.MenuItem
        Me.ColumnHeader52 = New System.Windows.Forms.ColumnHeader
        Me.MenuItem41 = New System.Windows.Forms.MenuItem
        Me.MenuItem42 = New System.Windows.Forms.MenuItem
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.ColumnHeader51 = New System.Windows.Forms.ColumnHeader
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox
        Me.RichTextBox3 = New System.Windows.Forms.RichTextBox
        Me.RichTextBox4 = New System.Windows.Forms.RichTextBox
        Me.ListView12 = New System.Windows.Forms.ListView
        Me.RichTextBox5 = New System.Windows.Forms.RichTextBox
        Me.RichTextBox6 = New System.Windows.Forms.RichTextBox
        Me.RichTextBox7 = New System.Windows.Forms.RichTextBox
        Me.ColumnHeader50 = New System.Windows.Forms.ColumnHeader
        Me.RichTextBox8 = New System.Windows.Forms.RichTextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.CheckedListBox3 = New System.Windows.Forms.CheckedListBox
        Me.ColumnHeader49 = New System.Windows.Forms.ColumnHeader
        Me.CheckedListBox5 = New System.Windows.Forms.CheckedListBox
        Me.CheckedListBox6 = New System.Windows.Forms.CheckedListBox
        Me.Button24 = New System.Windows.Forms.Button
        Me.ColumnHeader48 = New System.Windows.Forms.ColumnHeader
        Me.ListView18 = New System.Windows.Forms.ListView
        Me.ColumnHeader90 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader91 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader47 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader92 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader93 = New System.Windows.Forms.ColumnHeader
        Me.Button26 = New System.Windows.Forms.Button
        Me.ColumnHeader46 = New System.Windows.Forms.ColumnHeader
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Button27 = New System.Windows.Forms.Button
        Me.ListView11 = New System.Windows.Forms.ListView
        Me.Label34 = New System.Windows.Forms.Label
        Me.Button28 = New System.Windows.Forms.Button
        Me.Label35 = New System.Windows.Forms.Label
        Me.ColumnHeader45 = New System.Windows.Forms.ColumnHeader
        Me.Button33 = New System.Windows.Forms.Button
        Me.ColumnHeader94 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader95 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader44 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader108 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader109 = New System.Windows.Forms.ColumnHeader
        Me.Label74 = New System.Windows.Forms.Label
        Me.ColumnHeader43 = New System.Windows.Forms.ColumnHeader
        Me.Label79 = New System.Windows.Forms.Label
        Me.Label80 = New System.Windows.Forms.Label
        Me.Label81 = New System.Windows.Forms.Label
        Me.ColumnHeader42 = New System.Windows.Forms.ColumnHeader
        Me.ListBox9 = New System.Windows.Forms.ListBox
        Me.Label84 = New System.Windows.Forms.Label
        Me.ColumnHeader41 = New System.Windows.Forms.ColumnHeader
        Me.CheckBox16 = New System.Windows.Forms.CheckBox
        Me.ListView10 = New System.Windows.Forms.ListView
        Me.ComboBox7 = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Button19 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.ColumnHeader40 = New System.Windows.Forms.ColumnHeader
        Me.Label4 = New System.Windows.Forms.Label
        Me.ColumnHeader39 = New System.Windows.Forms.ColumnHeader
        Me.Button48 = New System.Windows.Forms.Button
        Me.ComboBox6 = New System.Windows.Forms.ComboBox
        Me.ColumnHeader38 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader37 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader36 = New System.Windows.Forms.ColumnHeader
        Me.ListView9 = New System.Windows.Forms.ListView
        Me.ColumnHeader35 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader34 = New System.Windows.Forms.ColumnHeader
        Me.ListView8 = New System.Windows.Forms.ListView
        Me.ComboBox5 = New System.Windows.Forms.ComboBox
        Me.ColumnHeader33 = New System.Windows.Forms.ColumnHeader
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Button23 = New System.Windows.Forms.Button
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button22 = New System.Windows.Forms.Button
        Me.Button40 = New System.Windows.Forms.Button
        Me.Button30 = New System.Windows.Forms.Button
        Me.Button25 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button20 = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.TabControl3 = New System.Windows.Forms.TabControl
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.TabControl4 = New System.Windows.Forms.TabControl
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.TabControl5 = New System.Windows.Forms.TabControl
        Me.TabPage11 = New System.Windows.Forms.TabPage
        Me.TabPage12 = New System.Windows.Forms.TabPage
        Me.TabPage13 = New System.Windows.Forms.TabPage
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Button29 = New System.Windows.Forms.Button
        Me.CheckedListBox4 = New System.Windows.Forms.CheckedListBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Button31 = New System.Windows.Forms.Button
        Me.Button37 = New System.Windows.Forms.Button
        Me.Label36 = New System.Windows.Forms.Label
        Me.Button38 = New System.Windows.Forms.Button
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.TabPage14 = New System.Windows.Forms.TabPage
        Me.CheckBox7 = New System.Windows.Forms.CheckBox
        Me.CheckBox8 = New System.Windows.Forms.CheckBox
        Me.CheckBox9 = New System.Windows.Forms.CheckBox
        Me.CheckBox10 = New System.Windows.Forms.CheckBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.TabPage10 = New System.Windows.Forms.TabPage
        Me.Label47 = New System.Windows.Forms.Label
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.CheckBox11 = New System.Windows.Forms.CheckBox
        Me.CheckBox12 = New System.Windows.Forms.CheckBox
        Me.CheckBox13 = New System.Windows.Forms.CheckBox
        Me.CheckBox14 = New System.Windows.Forms.CheckBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.Panel13 = New System.Windows.Forms.Panel
        Me.Panel14 = New System.Windows.Forms.Panel
        Me.Panel15 = New System.Windows.Forms.Panel
        Me.Button39 = New System.Windows.Forms.Button
        Me.Button46 = New System.Windows.Forms.Button
        Me.Label55 = New System.Windows.Forms.Label
        Me.Button47 = New System.Windows.Forms.Button
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog
        Me.Label54 = New System.Windows.Forms.Label
        Me.CheckBox17 = New System.Windows.Forms.CheckBox
        Me.CheckBox18 = New System.Windows.Forms.CheckBox
        Me.CheckBox19 = New System.Windows.Forms.CheckBox
        Me.Panel28 = New System.Windows.Forms.Panel
        Me.Panel29 = New System.Windows.Forms.Panel
        Me.Panel30 = New System.Windows.Forms.Panel
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.Button51 = New System.Windows.Forms.Button
        Me.CheckBox15 = New System.Windows.Forms.CheckBox
        Me.Label61 = New System.Windows.Forms.Label
        Me.Button52 = New System.Windows.Forms.Button
        Me.Button89 = New System.Windows.Forms.Button
        Me.Button90 = New System.Windows.Forms.Button
        Me.Button91 = New System.Windows.Forms.Button
        Me.Button92 = New System.Windows.Forms.Button
        Me.Panel33 = New System.Windows.Forms.Panel
        Me.Label62 = New System.Windows.Forms.Label
        Me.CheckBox21 = New System.Windows.Forms.CheckBox
        Me.CheckBox22 = New System.Windows.Forms.CheckBox
        Me.CheckBox23 = New System.Windows.Forms.CheckBox
        Me.Panel37 = New System.Windows.Forms.Panel
        Me.Panel38 = New System.Windows.Forms.Panel
        Me.Panel39 = New System.Windows.Forms.Panel
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.CheckedListBox11 = New System.Windows.Forms.CheckedListBox
        Me.DriveListBox1 = New Microsoft.VisualBasic.Compatibility.VB6.DriveListBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.Label71 = New System.Windows.Forms.Label
        Me.CheckedListBox12 = New System.Windows.Forms.CheckedListBox
        Me.CheckedListBox13 = New System.Windows.Forms.CheckedListBox
        Me.CheckedListBox14 = New System.Windows.Forms.CheckedListBox
        Me.Panel41 = New System.Windows.Forms.Panel
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Panel47 = New System.Windows.Forms.Panel
        Me.Panel51 = New System.Windows.Forms.Panel
        Me.CheckBox25 = New System.Windows.Forms.CheckBox
        Me.Panel53 = New System.Windows.Forms.Panel
        Me.Panel57 = New System.Windows.Forms.Panel
        Me.CheckBox28 = New System.Windows.Forms.CheckBox
        Me.Panel59 = New System.Windows.Forms.Panel
        Me.Panel63 = New System.Windows.Forms.Panel
        Me.CheckBox31 = New System.Windows.Forms.CheckBox
        Me.Panel69 = New System.Windows.Forms.Panel
        Me.CheckBox34 = New System.Windows.Forms.CheckBox
        Me.Label73 = New System.Windows.Forms.Label
        Me.CheckBox35 = New System.Windows.Forms.CheckBox
        Me.Panel75 = New System.Windows.Forms.Panel
        Me.CheckBox36 = New System.Windows.Forms.CheckBox
        Me.Panel76 = New System.Windows.Forms.Panel
        Me.CheckBox37 = New System.Windows.Forms.CheckBox
        Me.CheckBox38 = New System.Windows.Forms.CheckBox
        Me.CheckBox39 = New System.Windows.Forms.CheckBox
        Me.CheckBox40 = New System.Windows.Forms.CheckBox
        Me.Panel77 = New System.Windows.Forms.Panel
        Me.Panel78 = New System.Windows.Forms.Panel
        Me.Panel79 = New System.Windows.Forms.Panel
        Me.Panel80 = New System.Windows.Forms.Panel
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.Label72 = New System.Windows.Forms.Label
        Me.CheckedListBox15 = New System.Windows.Forms.CheckedListBox
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.TabControl6 = New System.Windows.Forms.TabControl
        Me.TabPage18 = New System.Windows.Forms.TabPage
        Me.TabPage19 = New System.Windows.Forms.TabPage
        Me.Label75 = New System.Windows.Forms.Label
        Me.Label76 = New System.Windows.Forms.Label
        Me.Button106 = New System.Windows.Forms.Button
        Me.Button107 = New System.Windows.Forms.Button
        Me.Button108 = New System.Windows.Forms.Button
        Me.Button109 = New System.Windows.Forms.Button
        Me.Button110 = New System.Windows.Forms.Button
        Me.Label77 = New System.Windows.Forms.Label
        Me.Button112 = New System.Windows.Forms.Button
        Me.CheckedListBox19 = New System.Windows.Forms.CheckedListBox
        Me.Label82 = New System.Windows.Forms.Label
        Me.Button42 = New System.Windows.Forms.Button
        Me.Button41 = New System.Windows.Forms.Button
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Button57 = New System.Windows.Forms.Button
        Me.Button58 = New System.Windows.Forms.Button
        Me.Button59 = New System.Windows.Forms.Button
        Me.Button60 = New System.Windows.Forms.Button
        Me.Button21 = New System.Windows.Forms.Button
        Me.ColumnHeader67 = New System.Windows.Forms.ColumnHeader
        Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox
        Me.Button16 = New System.Windows.Forms.Button
        Me.Button17 = New System.Windows.Forms.Button
        Me.Button18 = New System.Windows.Forms.Button
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Button12 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label83 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.CheckedListBox20 = New System.Windows.Forms.CheckedListBox
        Me.CheckedListBox21 = New System.Windows.Forms.CheckedListBox
        Me.CheckedListBox22 = New System.Windows.Forms.CheckedListBox
        Me.CheckedListBox23 = New System.Windows.Forms.CheckedListBox
        Me.FolderBrowserDialog2 = New System.Windows.Forms.FolderBrowserDialog
        Me.Button95 = New System.Windows.Forms.Button
        Me.Button96 = New System.Windows.Forms.Button
        Me.Button115 = New System.Windows.Forms.Button
        Me.Button116 = New System.Windows.Forms.Button
        Me.ListBox8 = New System.Windows.Forms.ListBox
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.MenuItem16 = New System.Windows.Forms.MenuItem
        Me.MenuItem17 = New System.Windows.Forms.MenuItem
        Me.MenuItem18 = New System.Windows.Forms.MenuItem
        Me.MenuItem19 = New System.Windows.Forms.MenuItem
        Me.MenuItem20 = New System.Windows.Forms.MenuItem
        Me.TabPage15 = New System.Windows.Forms.TabPage
        Me.MenuItem21 = New System.Windows.Forms.MenuItem
        Me.Label85 = New System.Windows.Forms.Label
        Me.CheckBox47 = New System.Windows.Forms.CheckBox
        Me.CheckedListBox24 = New System.Windows.Forms.CheckedListBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Button49 = New System.Windows.Forms.Button
        Me.Button119 = New System.Windows.Forms.Button
        Me.CheckedListBox27 = New System.Windows.Forms.CheckedListBox
        Me.TabPage16 = New System.Windows.Forms.TabPage
        Me.Button13 = New System.Windows.Forms.Button
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.TreeView2 = New System.Windows.Forms.TreeView
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.Button120 = New System.Windows.Forms.Button
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.Button121 = New System.Windows.Forms.Button
        Me.Button122 = New System.Windows.Forms.Button
        Me.Button123 = New System.Windows.Forms.Button
        Me.FolderBrowserDialog3 = New System.Windows.Forms.FolderBrowserDialog
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.Button124 = New System.Windows.Forms.Button
        Me.Button125 = New System.Windows.Forms.Button
        Me.Button126 = New System.Windows.Forms.Button
        Me.TabPage17 = New System.Windows.Forms.TabPage
        Me.Label86 = New System.Windows.Forms.Label
        Me.Label88 = New System.Windows.Forms.Label
        Me.CheckedListBox28 = New System.Windows.Forms.CheckedListBox
        Me.ListView2 = New System.Windows.Forms.ListView
        Me.Label87 = New System.Windows.Forms.Label
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Button127 = New System.Windows.Forms.Button
        Me.Label89 = New System.Windows.Forms.Label
        Me.TabPage20 = New System.Windows.Forms.TabPage
        Me.Label90 = New System.Windows.Forms.Label
        Me.Button128 = New System.Windows.Forms.Button
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label91 = New System.Windows.Forms.Label
        Me.ListView3 = New System.Windows.Forms.ListView
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader
        Me.CheckedListBox29 = New System.Windows.Forms.CheckedListBox
        Me.Label92 = New System.Windows.Forms.Label
        Me.Label93 = New System.Windows.Forms.Label
        Me.Label94 = New System.Windows.Forms.Label
        Me.CheckedListBox30 = New System.Windows.Forms.CheckedListBox
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader
        Me.ListView4 = New System.Windows.Forms.ListView
        Me.ColumnHeader17 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader18 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader19 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader20 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader21 = New System.Windows.Forms.ColumnHeader
        Me.ListView5 = New System.Windows.Forms.ListView
        Me.ColumnHeader22 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader23 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader24 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader25 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader26 = New System.Windows.Forms.ColumnHeader
        Me.ComboBox4 = New System.Windows.Forms.ComboBox
        Me.ListView6 = New System.Windows.Forms.ListView
        Me.ColumnHeader27 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader28 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader29 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader30 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader31 = New System.Windows.Forms.ColumnHeader
        Me.Label78 = New System.Windows.Forms.Label
        Me.ListView7 = New System.Windows.Forms.ListView
        Me.ColumnHeader32 = New System.Windows.Forms.ColumnHeader
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabControl6.SuspendLayout()
        Me.TabPage18.SuspendLayout()
        Me.TabPage19.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabControl5.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.TabPage15.SuspendLayout()
        Me.TabPage20.SuspendLayout()
        Me.TabPage14.SuspendLayout()
        Me.TabPage12.SuspendLayout()
        Me.Panel69.SuspendLayout()
        Me.Panel63.SuspendLayout()
        Me.Panel57.SuspendLayout()
        Me.Panel51.SuspendLayout()
        Me.TabPage16.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.TabPage17.SuspendLayout()
        Me.TabPage13.SuspendLayout()
        Me.TabControl4.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.Panel33.SuspendLayout()
        Me.SuspendLayout()
        Me.Button4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button4.Location = New System.Drawing.Point(15, 16)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(120, 48)
        Me.Button4.TabIndex = 2
        Me.Button3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button3.Location = New System.Drawing.Point(15, 72)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(120, 48)
        Me.Button3.TabIndex = 3
        Me.Button2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button2.Location = New System.Drawing.Point(15, 128)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(120, 48)
        Me.Button2.TabIndex = 4
        Me.Button6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button6.Location = New System.Drawing.Point(15, 240)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(120, 48)
        Me.Button6.TabIndex = 6
        Me.Button5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button5.Location = New System.Drawing.Point(15, 296)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(120, 48)
        Me.Button5.TabIndex = 7
        Me.Button7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button7.Location = New System.Drawing.Point(15, 384)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(120, 48)
        Me.Button7.TabIndex = 8
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.ProgressBar1)
        Me.Panel2.Controls.Add(Me.ProgressBar2)
        Me.Panel2.Controls.Add(Me.ListBox5)
        Me.Panel2.Location = New System.Drawing.Point(150, 416)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(640, 148)
        Me.Panel2.TabIndex = 10
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(624, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(150, 24)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "n/a"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(164, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(150, 24)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "n/a"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(320, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(150, 24)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "n/a"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(476, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(156, 24)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "n/a"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ProgressBar1.Location = New System.Drawing.Point(8, 72)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(624, 20)
        Me.ProgressBar1.TabIndex = 5
        Me.ProgressBar2.Location = New System.Drawing.Point(8, 100)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(624, 20)
        Me.ProgressBar2.TabIndex = 6
        Me.ListBox5.Location = New System.Drawing.Point(8, 124)
        Me.ListBox5.Name = "ListBox5"
        Me.ListBox5.Size = New System.Drawing.Size(104, 17)
        Me.ListBox5.TabIndex = 7
        Me.ListBox5.Visible = False
        Me.Panel1.Controls.Add(Me.Button8)
        Me.Panel1.Controls.Add(Me.Button9)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(150, 564)
        Me.Panel1.TabIndex = 9
        Me.Button8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button8.Location = New System.Drawing.Point(15, 184)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(120, 48)
        Me.Button8.TabIndex = 5
        Me.Button9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button9.Location = New System.Drawing.Point(15, 440)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(120, 48)
        Me.Button9.TabIndex = 9
        Me.Panel3.Controls.Add(Me.TabControl1)
        Me.Panel3.Controls.Add(Me.TabControl6)
        Me.Panel3.Controls.Add(Me.TabControl2)
        Me.Panel3.Controls.Add(Me.TabControl3)
        Me.Panel3.Controls.Add(Me.TabControl5)
        Me.Panel3.Controls.Add(Me.TabControl4)
        Me.Panel3.Location = New System.Drawing.Point(150, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(640, 416)
        Me.Panel3.TabIndex = 11
        Me.TabControl3.Controls.Add(Me.TabPage6)
        Me.TabControl3.Controls.Add(Me.TabPage7)
        Me.TabControl3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl3.HotTrack = True
        Me.TabControl3.Location = New System.Drawing.Point(0, 3)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(640, 410)
        Me.TabControl3.TabIndex = 2
        Me.TabPage6.Controls.Add(Me.Button31)
        Me.TabPage6.Controls.Add(Me.Label30)
        Me.TabPage6.Controls.Add(Me.Button30)
        Me.TabPage6.Controls.Add(Me.Label29)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(632, 384)
        Me.TabPage6.TabIndex = 0
        Me.TabPage6.Text = "Surf"
        Me.Button31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button31.Location = New System.Drawing.Point(368, 80)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(120, 32)
        Me.Button31.TabIndex = 28
        Me.Button31.Text = "Arrêter surveillance"
        Me.Label30.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(24, 80)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(328, 32)
        Me.Label30.TabIndex = 27
        Me.Label30.Text = "2. Arrêter la surveillance à la fin du surf"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button30.Location = New System.Drawing.Point(368, 24)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(120, 32)
        Me.Button30.TabIndex = 26
        Me.Button30.Text = "Surveiller"
        Me.Label29.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(24, 24)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(328, 32)
        Me.Label29.TabIndex = 25
        Me.Label29.Text = "1. Mettre sous surveillance avant de surfer"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TabPage7.Controls.Add(Me.Label33)
        Me.TabPage7.Controls.Add(Me.Label79)
        Me.TabPage7.Controls.Add(Me.Button27)
        Me.TabPage7.Controls.Add(Me.RichTextBox3)
        Me.TabPage7.Controls.Add(Me.RichTextBox4)
        Me.TabPage7.Controls.Add(Me.ListView17)
        Me.TabPage7.Controls.Add(Me.Label13)
        Me.TabPage7.Controls.Add(Me.ListView16)
        Me.TabPage7.Controls.Add(Me.ListView15)
        Me.TabPage7.Controls.Add(Me.ListView14)
        Me.TabPage7.Controls.Add(Me.ComboBox8)
        Me.TabPage7.Controls.Add(Me.Button73)
        Me.TabPage7.Controls.Add(Me.Button74)
        Me.TabPage7.Controls.Add(Me.Button75)
        Me.TabPage7.Controls.Add(Me.Button76)
        Me.TabPage7.Controls.Add(Me.Button36)
        Me.TabPage7.Controls.Add(Me.Label25)
        Me.TabPage7.Controls.Add(Me.Button32)
        Me.TabPage7.Controls.Add(Me.CheckedListBox10)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(632, 384)
        Me.TabPage7.TabIndex = 1
        Me.TabPage7.Text = "Contrôle des surfs"
        Me.TabPage7.Visible = False
        Me.Label33.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(344, 352)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(192, 24)
        Me.Label33.TabIndex = 111
        Me.Label33.Text = "Extraire les données modifiées"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label33.Visible = False
        Me.Label79.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label79.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label79.Location = New System.Drawing.Point(328, 360)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(32, 16)
        Me.Label79.TabIndex = 112
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label79.Visible = False
        Me.Button27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button27.Location = New System.Drawing.Point(544, 352)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(72, 24)
        Me.Button27.TabIndex = 110
        Me.Button27.Text = "Extraire"
        Me.Button27.Visible = False
        Me.RichTextBox3.Location = New System.Drawing.Point(8, 48)
        Me.RichTextBox3.Name = "RichTextBox3"
        Me.RichTextBox3.ReadOnly = True
        Me.RichTextBox3.Size = New System.Drawing.Size(304, 296)
        Me.RichTextBox3.TabIndex = 105
        Me.RichTextBox3.Text = ""
        Me.RichTextBox3.WordWrap = False
        Me.RichTextBox4.Location = New System.Drawing.Point(312, 48)
        Me.RichTextBox4.Name = "RichTextBox4"
        Me.RichTextBox4.ReadOnly = True
        Me.RichTextBox4.Size = New System.Drawing.Size(304, 296)
        Me.RichTextBox4.TabIndex = 104
        Me.RichTextBox4.Text = ""
        Me.RichTextBox4.WordWrap = False
        Me.ListView17.CheckBoxes = True
        Me.ListView17.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader81, Me.ColumnHeader82, Me.ColumnHeader83, Me.ColumnHeader84, Me.ColumnHeader85, Me.ColumnHeader86})
        Me.ListView17.ContextMenu = Me.ContextMenu2
        Me.ListView17.FullRowSelect = True
        Me.ListView17.Location = New System.Drawing.Point(8, 48)
        Me.ListView17.Name = "ListView17"
        Me.ListView17.Size = New System.Drawing.Size(608, 296)
        Me.ListView17.TabIndex = 109
        Me.ListView17.View = System.Windows.Forms.View.Details
        Me.ColumnHeader81.Text = "Nom"
        Me.ColumnHeader81.Width = 126
        Me.ColumnHeader82.Text = "Chemin d'accès"
        Me.ColumnHeader82.Width = 164
        Me.ColumnHeader83.Text = "Existe"
        Me.ColumnHeader83.Width = 54
        Me.ColumnHeader84.Text = "Définition"
        Me.ColumnHeader84.Width = 71
        Me.ColumnHeader85.Text = "Date de création"
        Me.ColumnHeader85.Width = 86
        Me.ColumnHeader86.Text = "Site"
        Me.ColumnHeader86.Width = 114
        Me.ListView16.CheckBoxes = True
        Me.ListView16.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader76, Me.ColumnHeader77, Me.ColumnHeader78, Me.ColumnHeader79, Me.ColumnHeader80, Me.ColumnHeader87})
        Me.ListView16.ContextMenu = Me.ContextMenu2
        Me.ListView16.FullRowSelect = True
        Me.ListView16.Location = New System.Drawing.Point(8, 48)
        Me.ListView16.Name = "ListView16"
        Me.ListView16.Size = New System.Drawing.Size(608, 296)
        Me.ListView16.TabIndex = 108
        Me.ListView16.View = System.Windows.Forms.View.Details
        Me.ColumnHeader76.Text = "Nom"
        Me.ColumnHeader76.Width = 126
        Me.ColumnHeader77.Text = "Chemin d'accès"
        Me.ColumnHeader77.Width = 164
        Me.ColumnHeader78.Text = "Existe"
        Me.ColumnHeader78.Width = 54
        Me.ColumnHeader79.Text = "Définition"
        Me.ContextMenu2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem22, Me.MenuItem28, Me.MenuItem33, Me.MenuItem34, Me.MenuItem36})
        Me.MenuItem22.Index = 0
        Me.MenuItem22.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem23, Me.MenuItem24, Me.MenuItem25, Me.MenuItem26})
        Me.MenuItem22.Text = "Exclure de la surveillance"
        Me.MenuItem23.Index = 0
        Me.MenuItem23.Text = "Installations"
        Me.MenuItem24.Index = 1
        Me.MenuItem24.Text = "Téléchargements"
        Me.MenuItem25.Index = 2
        Me.MenuItem25.Text = "Surfs"
        Me.MenuItem26.Index = 3
        Me.MenuItem26.Text = "Disk Watcher"
        Me.MenuItem28.Index = 1
        Me.MenuItem28.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem29, Me.MenuItem30, Me.MenuItem31, Me.MenuItem32})
        Me.MenuItem28.Text = "Ajouter aux interdictions"
        Me.MenuItem29.Index = 0
        Me.MenuItem29.Text = "Installations"
        Me.MenuItem30.Index = 1
        Me.MenuItem30.Text = "Téléchargements"
        Me.MenuItem31.Index = 2
        Me.MenuItem31.Text = "Surfs"
        Me.MenuItem32.Index = 3
        Me.MenuItem32.Text = "Disk Watcher"
        Me.MenuItem33.Index = 2
        Me.MenuItem33.Text = "Ouvrir le dossier"
        Me.MenuItem34.Index = 3
        Me.MenuItem34.Text = "-"
        Me.MenuItem36.Index = 4
        Me.MenuItem36.Text = "Propriétés"
        Me.FolderBrowserDialog1.Description = "Indiquez le répertoire de téléchargement"
        Me.FolderBrowserDialog2.Description = "Choisissez le répertoire à surveiller"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
    End Sub

#End Region

End Class
