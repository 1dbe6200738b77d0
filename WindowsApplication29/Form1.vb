' Declares the state of a large Windows Forms window: several hundred designer-created controls
' (list views with their column headers, tab pages, check boxes, panels, menus, dialogs and a
' timer), a group of form-level working fields, and Win32 entry points for drive space and type,
' Windows and system folder lookup, file enumeration, shortcut creation and MCI commands. All
' fields here are instance members, so each open Form1 has its own copy. Every value starts at its
' type default (Nothing, 0 or 0.0) until something assigns it. The Win32 declarations use the ANSI
' variants, so strings are marshalled as single-byte text. The file enumeration functions follow a
' fixed order: FindFirstFile opens a search handle, FindNextFile walks it and FindClose releases
' it.
Imports System.ServiceProcess
Imports System.Configuration.Install
Imports System.Threading
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Net.Sockets
Imports Microsoft.Win32
Imports System.Collections
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "


    ''' <summary>
    ''' Friend WithEvents fields let handlers be wired with Handles clauses. Assigning a new control
    ''' to one of these fields moves that wiring to the new instance and detaches it from the old
    ''' one. Friend scope also exposes them to other classes in the same assembly.
    ''' </summary>
    Friend WithEvents ColumnHeader66 As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' A ListView shows its columns in the order their ColumnHeader objects were added to its
    ''' Columns collection. The numbers in the header names fix neither which list owns a header nor
    ''' its position.
    ''' </summary>
    Friend WithEvents ListView14 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader107 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader106 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader105 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader104 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView21 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader103 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader102 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader101 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader100 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView20 As System.Windows.Forms.ListView
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader99 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader98 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader97 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader96 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView19 As System.Windows.Forms.ListView
    Friend WithEvents Label12 As System.Windows.Forms.Label
    ''' <summary>
    ''' A CheckedListBox keeps check state apart from selection, so CheckedItems and SelectedItems
    ''' can differ. Code reading the user's ticks must use CheckedItems or GetItemChecked.
    ''' </summary>
    Friend WithEvents CheckedListBox2 As System.Windows.Forms.CheckedListBox
    Friend WithEvents MenuItem36 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem34 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem33 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem32 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' SelectedIndex is -1 while the control has no pages. Pages appear in the order of the
    ''' TabPages collection.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents MenuItem31 As System.Windows.Forms.MenuItem
    Friend WithEvents ColumnHeader68 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader69 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader70 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView15 As System.Windows.Forms.ListView
    Friend WithEvents MenuItem30 As System.Windows.Forms.MenuItem
    Friend WithEvents ColumnHeader71 As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' SelectedIndex is -1 when nothing is selected, so reading Items(SelectedIndex) without
    ''' checking it throws.
    ''' </summary>
    Friend WithEvents ListBox3 As System.Windows.Forms.ListBox
    Friend WithEvents MenuItem29 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem28 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem26 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem25 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem24 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem23 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem22 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Legacy ContextMenu. The MenuItem fields around it appear only once added to a menu's
    ''' MenuItems collection, and their Click events are raised on the UI thread.
    ''' </summary>
    Friend WithEvents ContextMenu2 As System.Windows.Forms.ContextMenu
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader72 As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' Checked is a Boolean view of CheckState. With ThreeState on, Indeterminate also reads as
    ''' Checked = True.
    ''' </summary>
    Friend WithEvents CheckBox20 As System.Windows.Forms.CheckBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    ''' <summary>
    ''' Unless DropDownStyle is DropDownList, Text can hold typed text that matches no entry in
    ''' Items. SelectedIndex is then -1.
    ''' </summary>
    Friend WithEvents ComboBox8 As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader61 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader62 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader63 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader64 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents ColumnHeader65 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CheckedListBox10 As System.Windows.Forms.CheckedListBox
    Friend WithEvents Button32 As System.Windows.Forms.Button
    Friend WithEvents Button36 As System.Windows.Forms.Button
    Friend WithEvents Button76 As System.Windows.Forms.Button
    Friend WithEvents Button75 As System.Windows.Forms.Button
    Friend WithEvents Button74 As System.Windows.Forms.Button
    Friend WithEvents Button73 As System.Windows.Forms.Button
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents ColumnHeader73 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader60 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListBox4 As System.Windows.Forms.ListBox
    Friend WithEvents ColumnHeader74 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListBox5 As System.Windows.Forms.ListBox
    Friend WithEvents ColumnHeader59 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader75 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ListView16 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader58 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListBox6 As System.Windows.Forms.ListBox
    Friend WithEvents ColumnHeader76 As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' Value must stay between Minimum and Maximum, which default to 0 and 100, or setting it
    ''' throws ArgumentOutOfRangeException. A progress value taken from byte counts has to be scaled
    ''' first; for example, 3,000 of 12,000 bytes gives 25.
    ''' </summary>
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents ColumnHeader57 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader77 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader78 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader56 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListBox7 As System.Windows.Forms.ListBox
    Friend WithEvents ColumnHeader79 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader80 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView13 As System.Windows.Forms.ListView
    Friend WithEvents ListView17 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader81 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader82 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader55 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader83 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader84 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader85 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader54 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader86 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader87 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader88 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader53 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader89 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents MenuItem35 As System.Windows.Forms.MenuItem
    Friend WithEvents ColumnHeader52 As System.Windows.Forms.ColumnHeader
    Friend WithEvents MenuItem41 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem42 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Text returns plain text while Rtf returns the formatted markup. Assigning Text discards any
    ''' existing formatting.
    ''' </summary>
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents ColumnHeader51 As System.Windows.Forms.ColumnHeader
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox3 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox4 As System.Windows.Forms.RichTextBox
    Friend WithEvents ListView12 As System.Windows.Forms.ListView
    Friend WithEvents RichTextBox5 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox6 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox7 As System.Windows.Forms.RichTextBox
    Friend WithEvents ColumnHeader50 As System.Windows.Forms.ColumnHeader
    Friend WithEvents RichTextBox8 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents CheckedListBox3 As System.Windows.Forms.CheckedListBox
    Friend WithEvents ColumnHeader49 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CheckedListBox5 As System.Windows.Forms.CheckedListBox
    Friend WithEvents CheckedListBox6 As System.Windows.Forms.CheckedListBox
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader48 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView18 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader90 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader91 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader47 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader92 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader93 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader46 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Button27 As System.Windows.Forms.Button
    Friend WithEvents ListView11 As System.Windows.Forms.ListView
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Button28 As System.Windows.Forms.Button
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader45 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button33 As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader94 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader95 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader44 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader108 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader109 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader43 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader42 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListBox9 As System.Windows.Forms.ListBox
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader41 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CheckBox16 As System.Windows.Forms.CheckBox
    Friend WithEvents ListView10 As System.Windows.Forms.ListView
    Friend WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader40 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader39 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button48 As System.Windows.Forms.Button
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents ColumnHeader38 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader37 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader36 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView9 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader35 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader34 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView8 As System.Windows.Forms.ListView
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents ColumnHeader33 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button40 As System.Windows.Forms.Button
    Friend WithEvents Button30 As System.Windows.Forms.Button
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button20 As System.Windows.Forms.Button
    ''' <summary>
    ''' One ToolTip component serves many controls. Each control's tip text is set through
    ''' SetToolTip on this instance rather than on the control itself.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl3 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl4 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl5 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage11 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage12 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage13 As System.Windows.Forms.TabPage
    Friend WithEvents ProgressBar2 As System.Windows.Forms.ProgressBar
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread through the message loop. Its handler can
    ''' therefore touch controls directly, but a long-running handler freezes the window. It does
    ''' nothing until Enabled is True or Start is called, and Interval is in milliseconds.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Button29 As System.Windows.Forms.Button
    Friend WithEvents CheckedListBox4 As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Button31 As System.Windows.Forms.Button
    Friend WithEvents Button37 As System.Windows.Forms.Button
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Button38 As System.Windows.Forms.Button
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents TabPage14 As System.Windows.Forms.TabPage
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox12 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox14 As System.Windows.Forms.CheckBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents Button39 As System.Windows.Forms.Button
    Friend WithEvents Button46 As System.Windows.Forms.Button
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Button47 As System.Windows.Forms.Button
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    ''' <summary>
    ''' ShowDialog returns DialogResult.OK only when the user confirms. FileName should be read only
    ''' in that case, since after Cancel it keeps its previous value.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' SelectedPath holds the chosen folder after an OK result. It has no trailing separator except
    ''' for a drive root such as C:\, so paths built from it should use Path.Combine rather than
    ''' plain concatenation.
    ''' </summary>
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents CheckBox17 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox18 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox19 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel28 As System.Windows.Forms.Panel
    Friend WithEvents Panel29 As System.Windows.Forms.Panel
    Friend WithEvents Panel30 As System.Windows.Forms.Panel
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Button51 As System.Windows.Forms.Button
    Friend WithEvents CheckBox15 As System.Windows.Forms.CheckBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Button52 As System.Windows.Forms.Button
    Friend WithEvents Button89 As System.Windows.Forms.Button
    Friend WithEvents Button90 As System.Windows.Forms.Button
    Friend WithEvents Button91 As System.Windows.Forms.Button
    Friend WithEvents Button92 As System.Windows.Forms.Button
    Friend WithEvents Panel33 As System.Windows.Forms.Panel
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents CheckBox21 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox22 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox23 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel37 As System.Windows.Forms.Panel
    Friend WithEvents Panel38 As System.Windows.Forms.Panel
    Friend WithEvents Panel39 As System.Windows.Forms.Panel
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents CheckedListBox11 As System.Windows.Forms.CheckedListBox
    ''' <summary>
    ''' This control comes from Microsoft.VisualBasic.Compatibility, so that assembly must be
    ''' referenced and present at run time for the form to load.
    ''' </summary>
    Friend WithEvents DriveListBox1 As Microsoft.VisualBasic.Compatibility.VB6.DriveListBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    ''' <summary>
    ''' A node's FullPath joins the texts of its ancestors with PathSeparator, which is a backslash
    ''' by default. For example, a root node C: with child Temp gives C:\Temp.
    ''' </summary>
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents CheckedListBox12 As System.Windows.Forms.CheckedListBox
    Friend WithEvents CheckedListBox13 As System.Windows.Forms.CheckedListBox
    Friend WithEvents CheckedListBox14 As System.Windows.Forms.CheckedListBox
    Friend WithEvents Panel41 As System.Windows.Forms.Panel
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Panel47 As System.Windows.Forms.Panel
    Friend WithEvents Panel51 As System.Windows.Forms.Panel
    Friend WithEvents CheckBox25 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel53 As System.Windows.Forms.Panel
    Friend WithEvents Panel57 As System.Windows.Forms.Panel
    Friend WithEvents CheckBox28 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel59 As System.Windows.Forms.Panel
    Friend WithEvents Panel63 As System.Windows.Forms.Panel
    Friend WithEvents CheckBox31 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel69 As System.Windows.Forms.Panel
    Friend WithEvents CheckBox34 As System.Windows.Forms.CheckBox
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents CheckBox35 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel75 As System.Windows.Forms.Panel
    Friend WithEvents CheckBox36 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel76 As System.Windows.Forms.Panel
    Friend WithEvents CheckBox37 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox38 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox39 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox40 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel77 As System.Windows.Forms.Panel
    Friend WithEvents Panel78 As System.Windows.Forms.Panel
    Friend WithEvents Panel79 As System.Windows.Forms.Panel
    Friend WithEvents Panel80 As System.Windows.Forms.Panel
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents CheckedListBox15 As System.Windows.Forms.CheckedListBox
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents TabControl6 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage18 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage19 As System.Windows.Forms.TabPage
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Button106 As System.Windows.Forms.Button
    Friend WithEvents Button107 As System.Windows.Forms.Button
    Friend WithEvents Button108 As System.Windows.Forms.Button
    Friend WithEvents Button109 As System.Windows.Forms.Button
    Friend WithEvents Button110 As System.Windows.Forms.Button
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Button112 As System.Windows.Forms.Button
    Friend WithEvents CheckedListBox19 As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Button42 As System.Windows.Forms.Button
    Friend WithEvents Button41 As System.Windows.Forms.Button
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Button57 As System.Windows.Forms.Button
    Friend WithEvents Button58 As System.Windows.Forms.Button
    Friend WithEvents Button59 As System.Windows.Forms.Button
    Friend WithEvents Button60 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader67 As System.Windows.Forms.ColumnHeader

    ''' <summary>
    ''' Container for designer-created components that are not controls. Disposing the form disposes
    ''' whatever was registered here, so a component created outside the designer must be added to
    ''' it or disposed separately.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
#End Region

#Region " ZZZ3 "
    ''' <summary>
    ''' Holds a MsgBox answer such as MsgBoxResult.Yes or No between statements. Its default value 0
    ''' matches no MsgBoxResult member, so a test made before any MsgBox call sees neither Yes nor
    ''' No.
    ''' </summary>
    Dim responseannuler As Microsoft.VisualBasic.MsgBoxResult


#End Region

#Region "PubVar"


    ''' <summary>
    ''' DirectoryInfo and FileInfo cache their attributes at first access, so Refresh is needed to
    ''' see later changes on disk. Exists reports False for a missing path instead of throwing.
    ''' </summary>
    Dim pondireg As System.IO.DirectoryInfo
    Dim ponfireg As System.IO.FileInfo
    ''' <summary>
    ''' A StreamWriter buffers its text, so data reaches disk only on Flush, Close or Dispose. While
    ''' the writer stays open it keeps the file locked against other writers.
    ''' </summary>
    Dim ponswreg As System.IO.StreamWriter
    Dim stt6 As Integer
    Dim stt7 As Integer
    Dim a As ArrayList
    Dim b As ArrayList
    Dim c() As Object


    ''' <summary>
    ''' String fields start as Nothing. VB's &amp; operator and Len treat Nothing as an empty
    ''' string, but calling an instance method such as Trim on one throws NullReferenceException.
    ''' </summary>
    Dim nominst As String
    Dim pagedemlm As String
    Dim pagedemcu As String
    ''' <summary>
    ''' Reference to a Form2 instance that stays Nothing until created. If that form was shown with
    ''' Show and then closed, the field still points at a disposed form, which must be recreated
    ''' rather than shown again.
    ''' </summary>
    Dim proginstall As Form2
    Dim nominstall As String
    Dim nominstall2 As String
    Dim nominstall3 As String

    Dim numto As Integer
    ''' <summary>
    ''' Declared with no As clause, so it is typed Object, which compiles only with Option Strict
    ''' Off. Arithmetic on it is resolved at run time, and a value still Nothing counts as zero in
    ''' numeric operations.
    ''' </summary>
    Dim start
    ''' <summary>
    ''' Typed Object like start. The result type of any arithmetic between the two follows the
    ''' values stored at run time; for example, two Doubles give a Double.
    ''' </summary>
    Dim finish
    Dim oomm As Integer
    ''' <summary>
    ''' A Double holds whole byte counts exactly up to 2^53, about nine petabytes. Converting a Long
    ''' file length into it therefore loses no precision for any real file size.
    ''' </summary>
    Dim taillefich As Double
    Dim quoi As Integer

#End Region

#Region "API & AutreVar"
    ' Chemin par défaut de la racine
    Private PathDossiers As String

    ''' <summary>
    ''' Holds a reference to a node, not a copy. If that node is removed from its tree, the field
    ''' still points at it and the node's TreeView property then returns Nothing.
    ''' </summary>
    Private NoeudSelect As System.Windows.Forms.TreeNode


    '############################################################################
    '### Déclarations des constantes, fonctions et structures de l'API Windows ##
    '############################################################################

    ' Déclarations des constantes
    Private Const MAX_PATH As Short = 260
    ''' <summary>
    ''' Compared against the Integer handles returned by FindFirstFile. The Short -1 widens to
    ''' Integer -1, so the test matches the failure value returned when no file matches the pattern
    ''' or the path is invalid.
    ''' </summary>
    Private Const INVALID_HANDLE_VALUE As Short = -1

    ''' <summary>
    ''' Fills the three LARGE_INTEGER structures by reference with 64-bit byte counts and returns
    ''' nonzero on success or 0 on failure. lpRootPathName names a directory on the disk, such as
    ''' C:\. Free bytes available to the caller can be lower than total free bytes when disk quotas
    ''' apply.
    ''' </summary>
    Private Declare Function GetDiskFreeSpaceEx Lib "kernel32" Alias "GetDiskFreeSpaceExA" (ByVal lpRootPathName As String, ByRef lpFreeBytesAvailableToCaller As LARGE_INTEGER, ByRef lpTotalNumberOfBytes As LARGE_INTEGER, ByRef lpTotalNumberOfFreeBytes As LARGE_INTEGER) As Integer
    ''' <summary>
    ''' Returns a drive-type code for a root path with a trailing backslash, such as D:\. The codes
    ''' are 2 removable, 3 fixed, 4 network, 5 CD-ROM and 6 RAM disk, with 0 for unknown and 1 when
    ''' the root path is invalid.
    ''' </summary>
    Private Declare Function GetDriveType Lib "kernel32" Alias "GetDriveTypeA" (ByVal nDrive As String) As Integer
    ''' <summary>
    ''' Writes into lpBuffer, which must already hold nSize characters, for example Space(MAX_PATH).
    ''' The return value is the count written without the terminating null, so the usable result is
    ''' Left(buffer, ret). A return of 0 means failure, and a value above nSize means the buffer was
    ''' too small.
    ''' </summary>
    Private Declare Function GetWindowsDirectory Lib "kernel32" Alias "GetWindowsDirectoryA" (ByVal lpBuffer As String, ByVal nSize As Integer) As Integer
    ''' <summary>
    ''' Uses the same buffer protocol as GetWindowsDirectory. With a 260-character buffer and a
    ''' 19-character path it returns 19, and only those first 19 characters are meaningful; the rest
    ''' is padding.
    ''' </summary>
    Private Declare Function GetSystemDirectory Lib "kernel32" Alias "GetSystemDirectoryA" (ByVal lpBuffer As String, ByVal nSize As Integer) As Integer
    ''' <summary>
    ''' Starts a search for a pattern such as C:\Data\*.* and fills lpFindFileData with the first
    ''' match. It returns a search handle for FindNextFile and later FindClose, or
    ''' INVALID_HANDLE_VALUE when nothing matches. Results include the . and .. directory entries,
    ''' which a recursive walk must skip.
    ''' </summary>
    Private Declare Function FindFirstFile Lib "kernel32" Alias "FindFirstFileA" (ByVal lpFileName As String, ByRef lpFindFileData As WIN32_FIND_DATA) As Integer
    ''' <summary>
    ''' Fills lpFindFileData with the next match and returns nonzero. It returns 0 once the entries
    ''' are exhausted, which ends the loop but leaves the handle open.
    ''' </summary>
    Private Declare Function FindNextFile Lib "kernel32" Alias "FindNextFileA" (ByVal hFindFile As Integer, ByRef lpFindFileData As WIN32_FIND_DATA) As Integer
    ''' <summary>
    ''' Releases a handle obtained from FindFirstFile. Each successful FindFirstFile needs exactly
    ''' one FindClose, even when the loop stops early; otherwise the search handle stays open for
    ''' the life of the process.
    ''' </summary>
    Private Declare Function FindClose Lib "kernel32" Alias "FindClose" (ByVal hFindFile As Integer) As Integer
    ''' <summary>
    ''' The entry point in vb6stkit.dll is resolved only at the first call. The form therefore loads
    ''' without that DLL, but the call itself raises DllNotFoundException if the DLL cannot be
    ''' found.
    ''' </summary>
    Private Declare Function OSfCreateShellLink Lib "vb6stkit.dll" Alias "fCreateShellLink" (ByVal lpstrFolderName As String, ByVal lpstrLinkName As String, ByVal lpstrLinkPath As String, ByVal lpstrLinkArguments As String, ByVal fPrivate As Integer, ByVal sParent As String) As Integer
    ''' <summary>
    ''' Sends a textual MCI command. Any reply is written into lpstrReturnString, which must be
    ''' preallocated to uReturnLength characters, and hwndCallback is 0 when no notification window
    ''' is wanted. The function returns 0 on success and a nonzero MCI error code otherwise.
    ''' </summary>
    Private Declare Function mciSendString Lib "winmm.dll" Alias "mciSendStringA" (ByVal lpstrCommand As String, ByVal lpstrReturnString As String, ByVal uReturnLength As Integer, ByVal hwndCallback As Integer) As Integer

    ''' <summary>
    ''' Both directory strings are Nothing until assigned. When filled through the buffer-based
    ''' calls above, they must be trimmed to the returned length, or the trailing padding becomes
    ''' part of every path built from them.
    ''' </summary>
    Private sWindowDirectory As String
    Private sSystemDirectory As String

#End Region
End Class
