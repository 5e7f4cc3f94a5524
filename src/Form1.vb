' Shows one data file at a time from the Daten folder beside the program in nf, lets the user edit
' per-cell values and comments, and computes weighted averages for the current row. A file is
' picked in TreeView1, read into k by klasse_laden, copied row by row into an array of Widget
' objects that becomes nf's DataSource, and given column styles by CreateTableStyle. Edits go into
' k first, and then the affected Widget is rebuilt from k; speichern records that there are
' unsaved edits. Panel2 asks whether to save before closing, exiting or opening another file, and
' its Tag tells Button4 and Button5 which of those three actions to finish.
Imports System.IO

Public Class Form1

    Inherits System.Windows.Forms.Form
   
    ''' <summary>
    ''' Row object for nf: one Name plus fifty string cells, N0 to N49. The property names must stay
    ''' exactly N0..N49, because CreateTableStyle maps columns by the text "N" &amp; index; a
    ''' renamed property leaves its column empty.
    ''' </summary>
    Public Class Widget
        Private myName As String
        ''' <summary>
        ''' Backing fields for N0..N49; the value at noten index i always lands in myNi through the
        ''' matching property.
        ''' </summary>
        Private myN0 As String
        Private myN1 As String
        Private myN2 As String
        Private myN3 As String
        Private myN4 As String
        Private myN5 As String
        Private myN6 As String
        Private myN7 As String
        Private myN8 As String
        Private myN9 As String
        Private myN10 As String
        Private myN11 As String
        Private myN12 As String
        Private myN13 As String
        Private myN14 As String
        Private myN15 As String
        Private myN16 As String
        Private myN17 As String
        Private myN18 As String
        Private myN19 As String
        Private myN20 As String
        Private myN21 As String
        Private myN22 As String
        Private myN23 As String
        Private myN24 As String
        Private myN25 As String
        Private myN26 As String
        Private myN27 As String
        Private myN28 As String
        Private myN29 As String
        Private myN30 As String
        Private myN31 As String
        Private myN32 As String
        Private myN33 As String
        Private myN34 As String
        Private myN35 As String
        Private myN36 As String
        Private myN37 As String
        Private myN38 As String
        Private myN39 As String
        Private myN40 As String
        Private myN41 As String
        Private myN42 As String
        Private myN43 As String
        Private myN44 As String
        Private myN45 As String
        Private myN46 As String
        Private myN47 As String
        Private myN48 As String
        Private myN49 As String
       
        ''' <summary>
        ''' Filled only on the first Widget of each BindToArray call, with k.count - 1 entries, each
        ''' a one-element Notenzeile array; the other Widgets keep an empty list.
        ''' </summary>
        Private myNotenzeilen As New ArrayList()
        Public Property Name() As String
            Get
                Return myName
            End Get
            Set(ByVal Value As String)
                myName = Value
            End Set
        End Property

        Public Property N0() As String
            Get
                Return myN0
            End Get
            Set(ByVal Value As String)
                myN0 = Value
            End Set
        End Property
        Public Property N1() As String
            Get
                Return myN1
            End Get
            Set(ByVal Value As String)
                myN1 = Value
            End Set
        End Property
        Public Property N2() As String
            Get
                Return myN2
            End Get
            Set(ByVal Value As String)
                myN2 = Value
            End Set
        End Property
        Public Property N3() As String
            Get
                Return myN3
            End Get
            Set(ByVal Value As String)
                myN3 = Value
            End Set
        End Property
        Public Property N4() As String
            Get
                Return myN4
            End Get
            Set(ByVal Value As String)
                myN4 = Value
            End Set
        End Property
        Public Property N5() As String
            Get
                Return myN5
            End Get
            Set(ByVal Value As String)
                myN5 = Value
            End Set
        End Property
        Public Property N6() As String
            Get
                Return myN6
            End Get
            Set(ByVal Value As String)
                myN6 = Value
            End Set
        End Property
        Public Property N7() As String
            Get
                Return myN7
            End Get
            Set(ByVal Value As String)
                myN7 = Value
            End Set
        End Property
        Public Property N8() As String
            Get
                Return myN8
            End Get
            Set(ByVal Value As String)
                myN8 = Value
            End Set
        End Property
        Public Property N9() As String
            Get
                Return myN9
            End Get
            Set(ByVal Value As String)
                myN9 = Value
            End Set
        End Property
        Public Property N10() As String
            Get
                Return myN10
            End Get
            Set(ByVal Value As String)
                myN10 = Value
            End Set
        End Property
        Public Property N11() As String
            Get
                Return myN11
            End Get
            Set(ByVal Value As String)
                myN11 = Value
            End Set
        End Property
        Public Property N12() As String
            Get
                Return myN12
            End Get
            Set(ByVal Value As String)
                myN12 = Value
            End Set
        End Property
        Public Property N13() As String
            Get
                Return myN13
            End Get
            Set(ByVal Value As String)
                myN13 = Value
            End Set
        End Property
        Public Property N14() As String
            Get
                Return myN14
            End Get
            Set(ByVal Value As String)
                myN14 = Value
            End Set
        End Property
        Public Property N15() As String
            Get
                Return myN15
            End Get
            Set(ByVal Value As String)
                myN15 = Value
            End Set
        End Property
        Public Property N16() As String
            Get
                Return myN16
            End Get
            Set(ByVal Value As String)
                myN16 = Value
            End Set
        End Property
        Public Property N17() As String
            Get
                Return myN17
            End Get
            Set(ByVal Value As String)
                myN17 = Value
            End Set
        End Property
        Public Property N18() As String
            Get
                Return myN18
            End Get
            Set(ByVal Value As String)
                myN18 = Value
            End Set
        End Property
        Public Property N19() As String
            Get
                Return myN19
            End Get
            Set(ByVal Value As String)
                myN19 = Value
            End Set
        End Property
        Public Property N20() As String
            Get
                Return myN20
            End Get
            Set(ByVal Value As String)
                myN20 = Value
            End Set
        End Property
        Public Property N21() As String
            Get
                Return myN21
            End Get
            Set(ByVal Value As String)
                myN21 = Value
            End Set
        End Property
        Public Property N22() As String
            Get
                Return myN22
            End Get
            Set(ByVal Value As String)
                myN22 = Value
            End Set
        End Property
        Public Property N23() As String
            Get
                Return myN23
            End Get
            Set(ByVal Value As String)
                myN23 = Value
            End Set
        End Property
        Public Property N24() As String
            Get
                Return myN24
            End Get
            Set(ByVal Value As String)
                myN24 = Value
            End Set
        End Property
        Public Property N25() As String
            Get
                Return myN25
            End Get
            Set(ByVal Value As String)
                myN25 = Value
            End Set
        End Property
        Public Property N26() As String
            Get
                Return myN26
            End Get
            Set(ByVal Value As String)
                myN26 = Value
            End Set
        End Property
        Public Property N27() As String
            Get
                Return myN27
            End Get
            Set(ByVal Value As String)
                myN27 = Value
            End Set
        End Property
        Public Property N28() As String
            Get
                Return myN28
            End Get
            Set(ByVal Value As String)
                myN28 = Value
            End Set
        End Property
        Public Property N29() As String
            Get
                Return myN29
            End Get
            Set(ByVal Value As String)
                myN29 = Value
            End Set
        End Property
        Public Property N30() As String
            Get
                Return myN30
            End Get
            Set(ByVal Value As String)
                myN30 = Value
            End Set
        End Property
        Public Property N31() As String
            Get
                Return myN31
            End Get
            Set(ByVal Value As String)
                myN31 = Value
            End Set
        End Property
        Public Property N32() As String
            Get
                Return myN32
            End Get
            Set(ByVal Value As String)
                myN32 = Value
            End Set
        End Property
        Public Property N33() As String
            Get
                Return myN33
            End Get
            Set(ByVal Value As String)
                myN33 = Value
            End Set
        End Property
        Public Property N34() As String
            Get
                Return myN34
            End Get
            Set(ByVal Value As String)
                myN34 = Value
            End Set
        End Property
        Public Property N35() As String
            Get
                Return myN35
            End Get
            Set(ByVal Value As String)
                myN35 = Value
            End Set
        End Property
        Public Property N36() As String
            Get
                Return myN36
            End Get
            Set(ByVal Value As String)
                myN36 = Value
            End Set
        End Property
        Public Property N37() As String
            Get
                Return myN37
            End Get
            Set(ByVal Value As String)
                myN37 = Value
            End Set
        End Property
        Public Property N38() As String
            Get
                Return myN38
            End Get
            Set(ByVal Value As String)
                myN38 = Value
            End Set
        End Property
        Public Property N39() As String
            Get
                Return myN39
            End Get
            Set(ByVal Value As String)
                myN39 = Value
            End Set
        End Property
        Public Property N40() As String
            Get
                Return myN40
            End Get
            Set(ByVal Value As String)
                myN40 = Value
            End Set
        End Property
        Public Property N41() As String
            Get
                Return myN41
            End Get
            Set(ByVal Value As String)
                myN41 = Value
            End Set
        End Property
        Public Property N42() As String
            Get
                Return myN42
            End Get
            Set(ByVal Value As String)
                myN42 = Value
            End Set
        End Property
        Public Property N43() As String
            Get
                Return myN43
            End Get
            Set(ByVal Value As String)
                myN43 = Value
            End Set
        End Property
        Public Property N44() As String
            Get
                Return myN44
            End Get
            Set(ByVal Value As String)
                myN44 = Value
            End Set
        End Property
        Public Property N45() As String
            Get
                Return myN45
            End Get
            Set(ByVal Value As String)
                myN45 = Value
            End Set
        End Property
        Public Property N46() As String
            Get
                Return myN46
            End Get
            Set(ByVal Value As String)
                myN46 = Value
            End Set
        End Property
        Public Property N47() As String
            Get
                Return myN47
            End Get
            Set(ByVal Value As String)
                myN47 = Value
            End Set
        End Property
        Public Property N48() As String
            Get
                Return myN48
            End Get
            Set(ByVal Value As String)
                myN48 = Value
            End Set
        End Property
        Public Property N49() As String
            Get
                Return myN49
            End Get
            Set(ByVal Value As String)
                myN49 = Value
            End Set
        End Property
        ''' <summary>
        ''' The setter stores the given ArrayList reference itself, so later changes through either
        ''' reference are seen by both.
        ''' </summary>
        Public Property Notenzeilen() As ArrayList
            Get
                Return myNotenzeilen
            End Get
            Set(ByVal Value As ArrayList)
                myNotenzeilen = Value
            End Set
        End Property
     
    End Class
   
    ''' <summary>
    ''' Carries only a text id; BindToArray sets it to the row index j as text.
    ''' </summary>
    Public Class Notenzeile
        Private myzeilenId As String
        Public Sub New()
        End Sub
        Public Property Zeilenid() As String
            Get
                Return myzeilenId
            End Get
            Set(ByVal Value As String)
                myzeilenId = Value
            End Set
        End Property
       
       
    End Class


    ''' <summary>
    ''' Entry point: runs the default Form1 instance from My.Forms, so the form's events start with
    ''' Form1_Load.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(My.Forms.Form1)
    End Sub

    ''' <summary>
    ''' Filled by klasse_laden when a file is chosen; BindToArray, notenberechnen and the edit
    ''' handlers read from it and write to it.
    ''' </summary>
    Dim k As klasse
    ''' <summary>
    ''' Becomes True after any stored edit (Button1, ip_KeyDown) and False after saving or
    ''' discarding; MenuItem2, MenuItem3 and MenuItem5 check it to decide whether Panel2 must ask
    ''' first.
    ''' </summary>
    Dim speichern As Boolean
    ''' <summary>
    ''' Full path of the loaded file, built in TreeView1_AfterSelect and reused by every save, so
    ''' saving writes back to the file that was opened.
    ''' </summary>
    Dim pfadname As String
    ''' <summary>
    ''' v.nbnst and v.nbrunden are set in Form1_Load and control the number of decimals and the
    ''' rounding mode in nmst.
    ''' </summary>
    Dim v As voreinstellungen
    ''' <summary>
    ''' Folder of the running program, set in Form1_Load; the Daten subfolder and the help page are
    ''' both looked up under it.
    ''' </summary>
    Dim directoryName As String

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie alle Initialisierungen nach dem Aufruf von InitializeComponent() hinzu

    End Sub


    ''' <summary>
    ''' Exit command. With unsaved edits, Panel2 is centered, and Tag 2 tells Button4 or Button5 to
    ''' close the form after the user's choice; Button6 cancels instead. Without unsaved edits, the
    ''' form closes at once.
    ''' </summary>
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim p As Point
        If speichern Then
            ' Centering example: for a working width of 240 and a panel width of 200, X = (240 -
            ' 200) / 2 = 20; the Double result is rounded into the Integer field. For Y, 40 is
            ' taken off the height before halving.
            p.X = (Screen.PrimaryScreen.WorkingArea.Width - Panel2.Width) / 2
            p.Y = (Screen.PrimaryScreen.WorkingArea.Height - 40 - Panel2.Height) / 2

            ' nf and the two menu items stay disabled until Panel2 is answered, so no edit can
            ' happen between the question and the save.
            nf.Enabled = False

            MenuItem1.Enabled = False
            MenuItem6.Enabled = False
            Panel2.Location = p
            Panel2.BringToFront()
            Panel2.Visible = True
            Panel2.Tag = 2
        Else

            Me.Close()
        End If
        ' The orientation is reset on both paths, so the question panel also appears unrotated.
        Microsoft.WindowsCE.Forms.SystemSettings.ScreenOrientation = Microsoft.WindowsCE.Forms.ScreenOrientation.Angle0
    End Sub

    ''' <summary>
    ''' Open command: sizes and places TreeView1 and its cancel button and refreshes the file list.
    ''' It then either shows the list or, when edits are unsaved, first asks through Panel2 with Tag
    ''' 3.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click

        TreeView1.Visible = True
        ' The list takes 80% of the working width and 60% of its height. For 240 x 268 that is 192
        ' x 161 after rounding, placed at x = (240 - 192) / 2 = 24 and y = (268 - 161) / 4 = 27,
        ' with Laden_abbrechen directly below it at the same width.
        TreeView1.Width = 0.8 * Screen.PrimaryScreen.WorkingArea.Width
        TreeView1.Height = 0.6 * Screen.PrimaryScreen.WorkingArea.Height
        Laden_abbrechen.Width = TreeView1.Width
        Dim x As Integer
        x = (Screen.PrimaryScreen.WorkingArea.Width - TreeView1.Width) / 2
        Dim y As Integer
        y = (Screen.PrimaryScreen.WorkingArea.Height - TreeView1.Height) / 4
        TreeView1.Location = New Point(x, y)
        Laden_abbrechen.Location = New Point(x, y + TreeView1.Height)
        Laden_abbrechen.Visible = True

        Laden_abbrechen.BringToFront()

        ' The list is rebuilt on every open, so .dat files added since the last open appear.
        treeviewfuellen()

        If speichern = True Then
            Dim p As Point
            p.X = (Screen.PrimaryScreen.WorkingArea.Width - Panel2.Width) / 2
            p.Y = (Screen.PrimaryScreen.WorkingArea.Height - 40 - Panel2.Height) / 2

            nf.Enabled = False
            MenuItem1.Enabled = False
            MenuItem6.Enabled = False
            Panel2.Location = p

            Panel2.BringToFront()
            Panel2.Visible = True
            Panel2.Tag = 3
            ' The list waits for the answer: Button4 or Button5 shows it again.
            TreeView1.Visible = False
            Laden_abbrechen.Visible = False
        Else
            TreeView1.Visible = True
            Laden_abbrechen.Visible = True

            TreeView1.BringToFront()
            ' The menu items stay off while the list is open; Laden_abbrechen or a successful
            ' selection turns them back on.
            MenuItem1.Enabled = False
            MenuItem6.Enabled = False

        End If


    End Sub
    ''' <summary>
    ''' Rebuilds TreeView1 as one top node with a child for each .dat file in the Daten folder. The
    ''' folder is scanned twice: the first pass counts the files to size kopf, and the second fills
    ''' it, so kopf has exactly as many slots as matching files. The extension test is
    ''' case-sensitive, so a file ending in .DAT is not listed.
    ''' </summary>
    Private Sub treeviewfuellen()

        ' Expects TreeView1 to already hold a top node; once everything is cleared, a new top node
        ' is added further down.
        TreeView1.Nodes(0).Nodes.Clear()
        TreeView1.Nodes.Clear()
        Dim mydirectory As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(directoryName + "\Daten")
        Dim i As Integer
        Dim j As Integer
        ' After the count, i is the number of .dat files minus one, so -1 means none were found
        ' and the top node is shown without children.
        i = -1
        ' Format dir and file names for display.
        Dim myRoot As TreeNode
        Dim currentfile As FileInfo
        For Each currentfile In mydirectory.GetFiles()
            If currentfile.Extension = ".dat" Then
                i = i + 1
            End If
        Next

        myRoot = TreeView1.Nodes.Add("Notenbücher")
        If i > -1 Then
            Dim kopf(i) As TreeNode
            j = 0
            
            Dim myFile As FileInfo
            For Each myFile In mydirectory.GetFiles()
                If myFile.Extension = ".dat" Then
                    kopf(j) = New TreeNode
                    ' Shows the file name without its four-character ".dat" ending;
                    ' TreeView1_AfterSelect adds the ending back to rebuild the path, so "7a.dat"
                    ' is shown as "7a".
                    kopf(j).Text = Mid(myFile.Name, 1, Len(myFile.Name) - 4)
                    ' Image indices 2 and 3 pick the unselected and selected icons from the tree's
                    ' image list.
                    kopf(j).ImageIndex = 2
                    kopf(j).SelectedImageIndex = 3
                   
                    j = j + 1

                End If
            Next myFile

            myRoot.Nodes.AddRange(kopf)
            myRoot.Expand()

            TreeView1.Update()
        End If

    End Sub


    ''' <summary>
    ''' Toggles the help page by the menu text itself: "zurück" means the page is showing and hides
    ''' it, while any other text loads wnoten.htm from the program folder. Switching the text is
    ''' what makes the next click do the opposite action.
    ''' </summary>
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        If MenuItem6.Text = "zurück" Then
            WebBrowser1.Visible = False

            MenuItem1.Enabled = True
            MenuItem6.Text = "Hilfe"
        Else
            WebBrowser1.Url = New Uri("file://" + directoryName + "\wnoten.htm")
            WebBrowser1.Visible = True
            WebBrowser1.BringToFront()

            ' MenuItem1 stays off while the page covers the form and is turned back on by the
            ' "zurück" branch.
            MenuItem1.Enabled = False
            MenuItem6.Text = "zurück"

        End If
    End Sub


    ''' <summary>
    ''' Closes the file list without loading anything and re-enables the menus that MenuItem2
    ''' disabled.
    ''' </summary>
    Private Sub Laden_abbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Laden_abbrechen.Click
        Laden_abbrechen.Visible = False
        TreeView1.Visible = False
        MenuItem1.Enabled = True
        MenuItem6.Enabled = True
    End Sub

    ''' <summary>
    ''' Any loss of activation puts the screen back to Angle0, so a rotation chosen through
    ''' MenuItem16 does not persist after the user leaves the form.
    ''' </summary>
    Private Sub Form1_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        Microsoft.WindowsCE.Forms.SystemSettings.ScreenOrientation = Microsoft.WindowsCE.Forms.ScreenOrientation.Angle0

    End Sub

    ''' <summary>
    ''' directoryName is the folder of the running assembly, taken from its CodeBase as a local
    ''' path. v.nbnst = 2 makes nmst work to two decimals, and v.nbrunden = False selects truncation
    ''' there.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        directoryName = System.IO.Path.GetDirectoryName(New Uri(System.Reflection.Assembly.GetExecutingAssembly.GetName.CodeBase).LocalPath)
        speichern = False
        v.nbnst = 2
        v.nbrunden = False

    End Sub
    ''' <summary>
    ''' Loads the file whose node is selected. Before loading, k's arrays are grown with ReDim
    ''' Preserve to 50 columns, 45 rows and 50 values per row; these are the fixed sizes that
    ''' BindToArray and the edit handlers index without checks. Selecting the top node matches no
    ''' child and does nothing.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect


        ReDim Preserve k.NBspalten.spalten(49)
        ReDim Preserve k.schüler(44)
        Dim i As Integer = 0
        Do
            ReDim Preserve k.schüler(i).noten(49)
            i = i + 1
        Loop Until i > 44
        TreeView1.Refresh()
        Dim myNode As TreeNode
        ' Only the children of the top node are checked for IsSelected.
        For Each myNode In TreeView1.Nodes(0).Nodes
            If myNode.IsSelected = True Then
                Cursor.Current = Cursors.WaitCursor

                ' Path example: the node "7a" becomes directoryName\Daten\7a.dat, which is the
                ' same path that MenuItem10 and Button4 later save to.
                pfadname = (directoryName + "\Daten\" + myNode.Text) + ".dat"

                klasse_laden(k, pfadname)
                gridfuellen()
               
                Laden_abbrechen.Visible = False
                ' Moving the selection back to the top node lets the same file be chosen again
                ' later and still raise AfterSelect.
                TreeView1.SelectedNode = TreeView1.Nodes(0)
                TreeView1.Visible = False
                MenuItem1.Enabled = True
                MenuItem2.Enabled = True
                MenuItem6.Enabled = True
                ' Close (MenuItem3) and save (MenuItem10) become available only now that a file is
                ' loaded.
                MenuItem3.Enabled = True
                MenuItem10.Enabled = True

                Cursor.Current = Cursors.Default

            End If
        Next myNode
    End Sub

    ''' <summary>
    ''' Binds k to nf and sets MenuItem16's text to k's Name and fach. That text also serves as the
    ''' flag MenuItem16_Click checks before rotating.
    ''' </summary>
    Private Sub gridfuellen()

        BindToArray()
       

        MenuItem16.Text = k.Name + " (" + k.fach + ")"
        nf.Visible = True
        nf.BringToFront()

    End Sub


    ''' <summary>
    ''' Copies k into an array of k.count Widgets, one per row, each carrying Name and the fifty
    ''' wert strings, and makes that array nf's DataSource before building the column styles. Row 0
    ''' is built before the loop, so k.count must be at least 1 for Widgets(0) to exist. The Widgets
    ''' hold their own values, so later changes to k show in nf only after the affected Widget is
    ''' rebuilt, as ip_KeyDown does.
    ''' </summary>
    Public Sub BindToArray()
        Dim Widgets(k.count - 1) As Widget
        ' Notensammlung has slots 0 to 49; only slots 1 to k.count - 1 are filled below, which
        ' stays in range for k.count up to 50.
        Dim Notensammlung(49) As Notenzeile

        ' Create Widget/Data store
        Dim w As New Widget()
        w.Name = k.schüler(0).Name
        w.N0 = k.schüler(0).noten(0).wert
        w.N1 = k.schüler(0).noten(1).wert
        w.N2 = k.schüler(0).noten(2).wert
        w.N3 = k.schüler(0).noten(3).wert
        w.N4 = k.schüler(0).noten(4).wert
        w.N5 = k.schüler(0).noten(5).wert
        w.N6 = k.schüler(0).noten(6).wert
        w.N7 = k.schüler(0).noten(7).wert
        w.N8 = k.schüler(0).noten(8).wert
        w.N9 = k.schüler(0).noten(9).wert
        w.N10 = k.schüler(0).noten(10).wert
        w.N11 = k.schüler(0).noten(11).wert
        w.N12 = k.schüler(0).noten(12).wert
        w.N13 = k.schüler(0).noten(13).wert
        w.N14 = k.schüler(0).noten(14).wert
        w.N15 = k.schüler(0).noten(15).wert
        w.N16 = k.schüler(0).noten(16).wert
        w.N17 = k.schüler(0).noten(17).wert
        w.N18 = k.schüler(0).noten(18).wert
        w.N19 = k.schüler(0).noten(19).wert
        w.N20 = k.schüler(0).noten(20).wert
        w.N21 = k.schüler(0).noten(21).wert
        w.N22 = k.schüler(0).noten(22).wert
        w.N23 = k.schüler(0).noten(23).wert
        w.N24 = k.schüler(0).noten(24).wert
        w.N25 = k.schüler(0).noten(25).wert
        w.N26 = k.schüler(0).noten(26).wert
        w.N27 = k.schüler(0).noten(27).wert
        w.N28 = k.schüler(0).noten(28).wert
        w.N29 = k.schüler(0).noten(29).wert
        w.N30 = k.schüler(0).noten(30).wert
        w.N31 = k.schüler(0).noten(31).wert
        w.N32 = k.schüler(0).noten(32).wert
        w.N33 = k.schüler(0).noten(33).wert
        w.N34 = k.schüler(0).noten(34).wert
        w.N35 = k.schüler(0).noten(35).wert
        w.N36 = k.schüler(0).noten(36).wert
        w.N37 = k.schüler(0).noten(37).wert
        w.N38 = k.schüler(0).noten(38).wert
        w.N39 = k.schüler(0).noten(39).wert
        w.N40 = k.schüler(0).noten(40).wert
        w.N41 = k.schüler(0).noten(41).wert
        w.N42 = k.schüler(0).noten(42).wert
        w.N43 = k.schüler(0).noten(43).wert
        w.N44 = k.schüler(0).noten(44).wert
        w.N45 = k.schüler(0).noten(45).wert
        w.N46 = k.schüler(0).noten(46).wert
        w.N47 = k.schüler(0).noten(47).wert
        w.N48 = k.schüler(0).noten(48).wert
        w.N49 = k.schüler(0).noten(49).wert
        Widgets(0) = w

        Dim j As Integer

        ' Adds Notenzeile ids "1" to k.count - 1 to the first Widget only; with k.count = 3, its
        ' Notenzeilen gets two entries, with ids "1" and "2".
        For j = 1 To k.count - 1
            Notensammlung(j) = New Notenzeile
            Notensammlung(j).Zeilenid = j.ToString
            w.Notenzeilen.Add(New Notenzeile() {Notensammlung(j)})
        Next
        ' Create Widget/Data store
        For j = 1 To k.count - 1
            ' A new Widget per row is needed; reusing w would make every array slot point at the
            ' same object.
            w = New Widget()
            w.Name = k.schüler(j).Name
            w.N0 = k.schüler(j).noten(0).wert
            w.N1 = k.schüler(j).noten(1).wert
            w.N2 = k.schüler(j).noten(2).wert
            w.N3 = k.schüler(j).noten(3).wert
            w.N4 = k.schüler(j).noten(4).wert
            w.N5 = k.schüler(j).noten(5).wert
            w.N6 = k.schüler(j).noten(6).wert
            w.N7 = k.schüler(j).noten(7).wert
            w.N8 = k.schüler(j).noten(8).wert
            w.N9 = k.schüler(j).noten(9).wert
            w.N10 = k.schüler(j).noten(10).wert
            w.N11 = k.schüler(j).noten(11).wert
            w.N12 = k.schüler(j).noten(12).wert
            w.N13 = k.schüler(j).noten(13).wert
            w.N14 = k.schüler(j).noten(14).wert
            w.N15 = k.schüler(j).noten(15).wert
            w.N16 = k.schüler(j).noten(16).wert
            w.N17 = k.schüler(j).noten(17).wert
            w.N18 = k.schüler(j).noten(18).wert
            w.N19 = k.schüler(j).noten(19).wert
            w.N20 = k.schüler(j).noten(20).wert
            w.N21 = k.schüler(j).noten(21).wert
            w.N22 = k.schüler(j).noten(22).wert
            w.N23 = k.schüler(j).noten(23).wert
            w.N24 = k.schüler(j).noten(24).wert
            w.N25 = k.schüler(j).noten(25).wert
            w.N26 = k.schüler(j).noten(26).wert
            w.N27 = k.schüler(j).noten(27).wert
            w.N28 = k.schüler(j).noten(28).wert
            w.N29 = k.schüler(j).noten(29).wert
            w.N30 = k.schüler(j).noten(30).wert
            w.N31 = k.schüler(j).noten(31).wert
            w.N32 = k.schüler(j).noten(32).wert
            w.N33 = k.schüler(j).noten(33).wert
            w.N34 = k.schüler(j).noten(34).wert
            w.N35 = k.schüler(j).noten(35).wert
            w.N36 = k.schüler(j).noten(36).wert
            w.N37 = k.schüler(j).noten(37).wert
            w.N38 = k.schüler(j).noten(38).wert
            w.N39 = k.schüler(j).noten(39).wert
            w.N40 = k.schüler(j).noten(40).wert
            w.N41 = k.schüler(j).noten(41).wert
            w.N42 = k.schüler(j).noten(42).wert
            w.N43 = k.schüler(j).noten(43).wert
            w.N44 = k.schüler(j).noten(44).wert
            w.N45 = k.schüler(j).noten(45).wert
            w.N46 = k.schüler(j).noten(46).wert
            w.N47 = k.schüler(j).noten(47).wert
            w.N48 = k.schüler(j).noten(48).wert
            w.N49 = k.schüler(j).noten(49).wert

            Widgets(j) = w

        Next j
        ' The array's runtime type name, "Widget[]", is what CreateTableStyle's MappingName
        ' matches, so the source must stay a plain Widget array.
        nf.DataSource = Widgets ' data source is the array of widgets

      
        Call CreateTableStyle()

    End Sub

    ''' <summary>
    ''' Builds the single table style for nf: a Name column first, then one text column per entry of
    ''' k.NBspalten, each 60 wide and headed by that column's Name. Because Name sits at style index
    ''' 0, value column i is GridColumnStyles(i + 1), and an nf ColumnNumber c maps to noten(c - 1);
    ''' MenuItem7, MenuItem8, ip_KeyDown and MenuItem14 all rely on this offset.
    ''' </summary>
    Private Sub CreateTableStyle()
        ' Create a DataGridTableStyle, set the MappingName
        ' to the type of object to display (in our case an
        ' array of widgets), and add it to the DataGrid's
        ' TableStyles collection to format the datagrid display.
        Dim dgTableStyle As New DataGridTableStyle()
        dgTableStyle.MappingName = "Widget[]"
        Dim textColNM As New DataGridTextBoxColumn()
        textColNM.MappingName = "Name"
        textColNM.HeaderText = "Name"
        dgTableStyle.GridColumnStyles.Add(textColNM)

        Dim textColN(49) As DataGridTextBoxColumn
        Dim i As Integer

        ' Only k.NBspalten.count columns get styles, so N properties beyond that count are filled
        ' but not shown.
        For i = 0 To Me.k.NBspalten.count - 1
            textColN(i) = New DataGridTextBoxColumn
            ' The MappingNames "N0", "N1", ... must match the Widget property names exactly.
            textColN(i).MappingName = "N" & i.ToString
            textColN(i).HeaderText = Me.k.NBspalten.spalten(i).Name
            textColN(i).Width = 60

            dgTableStyle.GridColumnStyles.Add(textColN(i))
        Next
        Dim grafik As Graphics
        grafik = nf.CreateGraphics
        Dim Breit As Integer
        Breit = 0
        ' The Name column width is that of the widest name with one extra "M" appended, which
        ' leaves a character's width of margin; with no rows, it stays 0.
        For i = 0 To Me.k.count - 1

            If Breit < grafik.MeasureString(Me.k.schüler(i).Name + "M", nf.Font).Width Then
                Breit = grafik.MeasureString(Me.k.schüler(i).Name + "M", nf.Font).Width

            End If

        Next
        grafik.Dispose()
        textColNM.Width = Breit
        ' Clearing first keeps exactly one style, so TableStyles(0) in MenuItem14 refers to the
        ' current one.
        nf.TableStyles.Clear()
        nf.TableStyles.Add(dgTableStyle)

    End Sub
   
    ''' <summary>
    ''' Appends the current date in dd.MM.yyyy form to the end of the comment text, without adding a
    ''' separator.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        TextBox1.Text = TextBox1.Text & Format(Now, "dd.MM.yyyy")
    End Sub

    ''' <summary>
    ''' Cancels the comment panel: nothing is written to k, and speichern is left as it was.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Panel1.Visible = False
        nf.Enabled = True
        MenuItem1.Enabled = True
        MenuItem6.Enabled = True
        Keyboard.Enabled = False
        nf.Focus()

    End Sub


    ''' <summary>
    ''' Opens Panel1 to edit the comment of the current cell. Column 0 is the name column and has no
    ''' comment, so the command does nothing there. For ColumnNumber 3, the label shows
    ''' spalten(2).Name, and the text comes from noten(2).kommentar.
    ''' </summary>
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        If nf.CurrentCell.ColumnNumber = 0 Then Exit Sub
        MenuItem1.Enabled = False
        MenuItem6.Enabled = False
        nf.Enabled = False
        Label1.Text = k.schüler(nf.CurrentCell.RowNumber).Name
        Label2.Text = "Spalte " & (k.NBspalten.spalten(nf.CurrentCell.ColumnNumber - 1).Name)
        TextBox1.Text = k.schüler(nf.CurrentCell.RowNumber).noten(nf.CurrentCell.ColumnNumber - 1).kommentar
        Dim p As Point
        p.X = (Screen.PrimaryScreen.WorkingArea.Width - Panel1.Width) / 2
        ' Panel1 is centered horizontally and placed one eighth of the working height from the
        ' top.
        p.Y = Screen.PrimaryScreen.WorkingArea.Height / 8
        Panel1.Location = p
        Panel1.Visible = True
        Panel1.BringToFront()
        Keyboard.Enabled = True

    End Sub


    ''' <summary>
    ''' Stores the comment on the cell MenuItem7 read it from, found again through the current cell,
    ''' and marks the data as unsaved. nf is disabled while Panel1 is open, so the current cell
    ''' cannot have moved in between.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.speichern = True
        Me.k.schüler(Me.nf.CurrentCell.RowNumber).noten(Me.nf.CurrentCell.ColumnNumber - 1).kommentar = Me.TextBox1.Text
        Keyboard.Enabled = False
        Panel1.Visible = False
        MenuItem1.Enabled = True
        MenuItem6.Enabled = True
        nf.Enabled = True
        nf.Focus()

    End Sub

    ''' <summary>
    ''' Starts editing the current cell's value: ip is placed at the cell's bounds and preloaded
    ''' with the trimmed wert. The first two characters are selected so typing replaces the old
    ''' value; ip_KeyDown finishes the edit on Enter.
    ''' </summary>
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        If nf.CurrentCell.ColumnNumber = 0 Then Exit Sub
        
        MenuItem1.Enabled = False
        MenuItem6.Enabled = False
        ip.Visible = True

        ip.Location = nf.GetCellBounds(nf.CurrentCell.RowNumber, nf.CurrentCell.ColumnNumber).Location
        nf.Enabled = False
        Keyboard.Enabled = True
        ip.BringToFront()
        ip.SelectedText = Trim(k.schüler(nf.CurrentCell.RowNumber).noten(nf.CurrentCell.ColumnNumber - 1).wert)
        ip.SelectionStart = 0
        ip.SelectionLength = 2
        ip.Focus()


    End Sub


    ''' <summary>
    ''' Returns True when h must be rejected and False when it is accepted; h is the two-character
    ''' form built in ip_KeyDown. Each character must be a digit, '+', '-' or a space, and the sign
    ''' pairs listed next are refused outright. When k.kollegstufe is set, signs are refused and the
    ''' number must be 0 to 15; otherwise the absolute number must be 1 to 6, so "+2" passes while
    ''' "7 " fails. Each failed test jumps to endprozedur with the result still True.
    ''' </summary>
    Private Function notetesten(ByVal h As String) As Boolean
        notetesten = True
        If InStr("01234567890+- ", Mid(h, 1, 1)) = 0 Then GoTo endprozedur

        If InStr("01234567890+- ", Mid(h, 2, 1)) = 0 Then GoTo endprozedur
        If h = "+-" Or h = "-+" Or h = "++" Or h = "--" Or h = " -" Or h = "+ " Then GoTo endprozedur
        If k.kollegstufe = True Then
            If InStr(h, "+") > 0 Or InStr(h, "-") > 0 Then GoTo endprozedur
            If CInt(h) < 0 Or CInt(h) > 15 Then GoTo endprozedur
        Else
            If Math.Abs(CInt(h)) < 1 Or Math.Abs(CInt(h)) > 6 Then GoTo endprozedur
        End If
        ' Reached only when every check has passed.
        notetesten = False
endprozedur:

    End Function
    ''' <summary>
    ''' On Enter, normalizes ip's text to two characters, checks it with notetesten, stores it in k
    ''' and refreshes the one affected Widget. A rejected value beeps and leaves ip open for
    ''' correction.
    ''' </summary>
    Private Sub ip_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ip.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim h As String
            ' Trims, pads with two spaces and keeps two characters: "3" becomes "3 ", "12" stays
            ' "12", and empty input becomes "  ".
            h = Mid(Trim(ip.Text) & "  ", 1, 2)

            ' Outside kollegstufe, a leading zero is dropped: "05" becomes "5 ".
            If k.kollegstufe = False And Mid(h, 1, 1) = "0" Then h = Mid(h, 2, 1) + " "

            ' Signs are moved to a fixed position: a leading minus goes to the end ("-3" becomes
            ' "3-"), and a trailing plus goes to the front ("2+" becomes "+2").
            If Mid(h, 1, 1) = "-" Then h = Mid(h, 2, 1) & Mid(h, 1, 1)
            If Mid(h, 2, 1) = "+" Then h = Mid(h, 2, 1) & Mid(h, 1, 1)

            ' A blank value skips validation, so pressing Enter on an empty ip clears the cell.
            If h <> "  " Then
                If notetesten(h) = True Then
                    Beep()
                    Exit Sub


                End If
            End If
            Me.speichern = True

            ' ColumnNumber - 1 skips the name column.
            Me.k.schüler(Me.nf.CurrentCell.RowNumber).noten(Me.nf.CurrentCell.ColumnNumber - 1).wert = h

            Dim w As Widget
            Dim Widgets() As Widget
            ' Only the current row's Widget is replaced; all other slots keep their existing
            ' objects.
            Widgets = nf.DataSource
            ' Create Widget/Data store
            w = New Widget()
            w.Name = k.schüler(nf.CurrentCell.RowNumber).Name
            w.N0 = k.schüler(nf.CurrentCell.RowNumber).noten(0).wert
            w.N1 = k.schüler(nf.CurrentCell.RowNumber).noten(1).wert
            w.N2 = k.schüler(nf.CurrentCell.RowNumber).noten(2).wert
            w.N3 = k.schüler(nf.CurrentCell.RowNumber).noten(3).wert
            w.N4 = k.schüler(nf.CurrentCell.RowNumber).noten(4).wert
            w.N5 = k.schüler(nf.CurrentCell.RowNumber).noten(5).wert
            w.N6 = k.schüler(nf.CurrentCell.RowNumber).noten(6).wert
            w.N7 = k.schüler(nf.CurrentCell.RowNumber).noten(7).wert
            w.N8 = k.schüler(nf.CurrentCell.RowNumber).noten(8).wert
            w.N9 = k.schüler(nf.CurrentCell.RowNumber).noten(9).wert
            w.N10 = k.schüler(nf.CurrentCell.RowNumber).noten(10).wert
            w.N11 = k.schüler(nf.CurrentCell.RowNumber).noten(11).wert
            w.N12 = k.schüler(nf.CurrentCell.RowNumber).noten(12).wert
            w.N13 = k.schüler(nf.CurrentCell.RowNumber).noten(13).wert
            w.N14 = k.schüler(nf.CurrentCell.RowNumber).noten(14).wert
            w.N15 = k.schüler(nf.CurrentCell.RowNumber).noten(15).wert
            w.N16 = k.schüler(nf.CurrentCell.RowNumber).noten(16).wert
            w.N17 = k.schüler(nf.CurrentCell.RowNumber).noten(17).wert
            w.N18 = k.schüler(nf.CurrentCell.RowNumber).noten(18).wert
            w.N19 = k.schüler(nf.CurrentCell.RowNumber).noten(19).wert
            w.N20 = k.schüler(nf.CurrentCell.RowNumber).noten(20).wert
            w.N21 = k.schüler(nf.CurrentCell.RowNumber).noten(21).wert
            w.N22 = k.schüler(nf.CurrentCell.RowNumber).noten(22).wert
            w.N23 = k.schüler(nf.CurrentCell.RowNumber).noten(23).wert
            w.N24 = k.schüler(nf.CurrentCell.RowNumber).noten(24).wert
            w.N25 = k.schüler(nf.CurrentCell.RowNumber).noten(25).wert
            w.N26 = k.schüler(nf.CurrentCell.RowNumber).noten(26).wert
            w.N27 = k.schüler(nf.CurrentCell.RowNumber).noten(27).wert
            w.N28 = k.schüler(nf.CurrentCell.RowNumber).noten(28).wert
            w.N29 = k.schüler(nf.CurrentCell.RowNumber).noten(29).wert
            w.N30 = k.schüler(nf.CurrentCell.RowNumber).noten(30).wert
            w.N31 = k.schüler(nf.CurrentCell.RowNumber).noten(31).wert
            w.N32 = k.schüler(nf.CurrentCell.RowNumber).noten(32).wert
            w.N33 = k.schüler(nf.CurrentCell.RowNumber).noten(33).wert
            w.N34 = k.schüler(nf.CurrentCell.RowNumber).noten(34).wert
            w.N35 = k.schüler(nf.CurrentCell.RowNumber).noten(35).wert
            w.N36 = k.schüler(nf.CurrentCell.RowNumber).noten(36).wert
            w.N37 = k.schüler(nf.CurrentCell.RowNumber).noten(37).wert
            w.N38 = k.schüler(nf.CurrentCell.RowNumber).noten(38).wert
            w.N39 = k.schüler(nf.CurrentCell.RowNumber).noten(39).wert
            w.N40 = k.schüler(nf.CurrentCell.RowNumber).noten(40).wert
            w.N41 = k.schüler(nf.CurrentCell.RowNumber).noten(41).wert
            w.N42 = k.schüler(nf.CurrentCell.RowNumber).noten(42).wert
            w.N43 = k.schüler(nf.CurrentCell.RowNumber).noten(43).wert
            w.N44 = k.schüler(nf.CurrentCell.RowNumber).noten(44).wert
            w.N45 = k.schüler(nf.CurrentCell.RowNumber).noten(45).wert
            w.N46 = k.schüler(nf.CurrentCell.RowNumber).noten(46).wert
            w.N47 = k.schüler(nf.CurrentCell.RowNumber).noten(47).wert
            w.N48 = k.schüler(nf.CurrentCell.RowNumber).noten(48).wert
            w.N49 = k.schüler(nf.CurrentCell.RowNumber).noten(49).wert
            Widgets(nf.CurrentCell.RowNumber) = w

            ' Write the data back to the table and refresh
            nf.DataSource = Widgets

            MenuItem1.Enabled = True
            MenuItem6.Enabled = True
            ip.Visible = False
            ' ip is emptied so the next MenuItem8 starts from an empty box before inserting the
            ' stored value.
            ip.Text = ""
            Keyboard.Enabled = False
            nf.Enabled = True
            nf.Refresh()
            nf.Focus()

        End If
    End Sub

    ''' <summary>
    ''' Saves k to the path it was loaded from and clears the unsaved flag.
    ''' </summary>
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click

        klasse_speichern(k, pfadname)
        speichern = False

    End Sub

    ''' <summary>
    ''' Close command. With unsaved edits, Panel2 asks first, and Tag 1 tells Button4 or Button5 to
    ''' finish the close. Otherwise nf is hidden, its bindings are cleared, save and close are
    ''' disabled, and PictureBox1 is brought to the front; the emptied MenuItem16 text also stops
    ''' rotation.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim p As Point
        If speichern Then
            p.X = (Screen.PrimaryScreen.WorkingArea.Width - Panel2.Width) / 2
            p.Y = (Screen.PrimaryScreen.WorkingArea.Height - 40 - Panel2.Height) / 2
            nf.Enabled = False
            MenuItem1.Enabled = False
            MenuItem6.Enabled = False
            Panel2.Location = p
            Panel2.BringToFront()
            Panel2.Visible = True
            Panel2.Tag = 1
        Else
            MenuItem3.Enabled = False
            MenuItem10.Enabled = False
            speichern = False
            nf.DataBindings.Clear()
            nf.Visible = False
            MenuItem16.Text = ""
            PictureBox1.BringToFront()

        End If
    End Sub

    ''' <summary>
    ''' Save-and-continue answer to Panel2: saves to pfadname, hides the current view, then finishes
    ''' the action recorded in Tag: 1 closes the file, 2 exits the program, and 3 reopens the file
    ''' list that MenuItem2 had hidden.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        klasse_speichern(k, pfadname)
        speichern = False

        nf.DataBindings.Clear()
        nf.Enabled = True
       
        nf.Visible = False
        Panel2.Visible = False
        ' Tag is set only by MenuItem3 (1), MenuItem5 (2) and MenuItem2 (3); any other value only
        ' hides the panel.
        Select Case Panel2.Tag
            Case 1
                MenuItem1.Enabled = True
                MenuItem6.Enabled = True
                MenuItem3.Enabled = False
                MenuItem10.Enabled = False
                PictureBox1.BringToFront()
            Case 2
                Me.Close()
            Case 3
                TreeView1.Visible = True
                MenuItem3.Enabled = False
                MenuItem10.Enabled = False
                Laden_abbrechen.Visible = True
                TreeView1.BringToFront()
            Case Else
        End Select
        MenuItem16.Text = ""
        ' Resetting Tag keeps an old value from steering a later answer.
        Panel2.Tag = Nothing

    End Sub

    ''' <summary>
    ''' Discard answer: the same steps as Button4, but without saving. The edits stay only in k,
    ''' which klasse_laden refills when a file is chosen again.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        speichern = False
        nf.DataBindings.Clear()
        nf.Enabled = True
       
        nf.Visible = False
        Panel2.Visible = False
        Select Case Panel2.Tag
            Case 1
                MenuItem1.Enabled = True
                MenuItem6.Enabled = True
                MenuItem3.Enabled = False
                MenuItem10.Enabled = False
                PictureBox1.BringToFront()
            Case 2
                Me.Close()
            Case 3
                MenuItem3.Enabled = False
                MenuItem10.Enabled = False
                TreeView1.Visible = True
                Laden_abbrechen.Visible = True
                TreeView1.BringToFront()
            Case Else
        End Select
        MenuItem16.Text = ""
        Panel2.Tag = Nothing
    End Sub


    ''' <summary>
    ''' Cancel answer: hides Panel2 and returns to the loaded data unchanged; speichern stays True,
    ''' so the next close, open or exit asks again.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Panel2.Visible = False
        nf.Enabled = True

        MenuItem1.Enabled = True
        MenuItem6.Enabled = True
        nf.BringToFront()
        nf.Focus()
      
        Panel2.Tag = Nothing

    End Sub

    ''' <summary>
    ''' Toggles hiding of columns whose art is 2 by setting their width to 0, and restores them to
    ''' 60, the width CreateTableStyle gives them. i + 1 skips the Name column's style.
    ''' </summary>
    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        MenuItem14.Checked = Not MenuItem14.Checked
        Dim i As Integer
        For i = 0 To k.NBspalten.count - 1
            If MenuItem14.Checked = True Then
                If k.NBspalten.spalten(i).art = 2 Then
                    nf.TableStyles(0).GridColumnStyles(i + 1).Width = 0
                End If
            Else
                If k.NBspalten.spalten(i).art = 2 Then
                    nf.TableStyles(0).GridColumnStyles(i + 1).Width = 60
                End If

            End If
        Next
        nf.Refresh()

    End Sub

    ''' <summary>
    ''' Fills Panel3's labels for the current row before showing the panel, so the values are
    ''' current when it appears; Button7 closes it.
    ''' </summary>
    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click

        Dim p As Point
        p.X = (Screen.PrimaryScreen.WorkingArea.Width - Panel3.Width) / 2
        p.Y = (Screen.PrimaryScreen.WorkingArea.Height - 40 - Panel3.Height) / 2
        notenberechnen()
        nf.Enabled = False

        MenuItem1.Enabled = False
        MenuItem6.Enabled = False
        Panel3.Location = p
        Panel3.BringToFront()
        Panel3.Visible = True
    End Sub

    ''' <summary>
    ''' Computes averages for the current row. Columns with art 2 add to Schr and their weights to
    ''' m; columns with art 1 add to Mündl and their weights to m1; each value is multiplied by the
    ''' column's wertung, and blank values are skipped. The results mges, lges and gesT use -1 to
    ''' mean no value, and the labels show "---" for those.
    ''' </summary>
    Private Sub notenberechnen()
       
        Label5.Text = "Ergebnisse für " + k.schüler(nf.CurrentCell.RowNumber).Name
        Dim lges As Double
        Dim i, j As Integer
        Dim m, m1 As Single
        Dim mgesT As String
        Dim mges As Double
        Dim SchrT As String
        Dim Schr As Single = 0.0
        Dim Mündl As Single = 0.0
        Dim gesT As Double
        mgesT = ""
        i = nf.CurrentCell.RowNumber
        ' j runs over the declared columns only, not over all 50 stored values.
        For j = 0 To k.NBspalten.count - 1
            SchrT = k.schüler(i).noten(j).wert
            If k.NBspalten.spalten(j).art = 2 Then
                If Trim(SchrT) <> "" Then
                    ' A value containing '-' keeps only its first character, so "3-" counts as 3;
                    ' a leading '+', as in "+2", is read by CSng as 2.
                    If InStr(SchrT, "-") > 0 Then
                        SchrT = Mid(SchrT, 1, 1)
                    End If
                    ' Example: "2" with wertung 2 and "3-" with wertung 1 give Schr = 2*2 + 3*1 =
                    ' 7 and m = 3.
                    Schr = Schr + CSng(SchrT) * k.NBspalten.spalten(j).wertung
                    m = m + k.NBspalten.spalten(j).wertung
                End If
            End If
            If k.NBspalten.spalten(j).art = 1 Then
                If Trim(SchrT) <> "" Then
                    If InStr(SchrT, "-") > 0 Then

                        SchrT = Mid(SchrT, 1, 1)
                    End If
                    Mündl = Mündl + CSng(SchrT) * k.NBspalten.spalten(j).wertung
                    m1 = m1 + k.NBspalten.spalten(j).wertung

                End If

            End If
        Next
        If m <> 0 Then
            ' The weight sum goes through CInt before dividing; continuing the example, nmst(7, 3)
            ' gives 2.33 with two decimals and truncation.
            mges = nmst(Schr, CInt(m))
        Else
            mges = -1
        End If
        If m1 <> 0 Then
            lges = nmst(Mündl, CInt(m1))
        Else
            lges = -1
        End If
        If k.kollegstufe Then
            ' Formatting with "0" and converting back turns both averages into whole numbers.
            mges = Format(mges, "0")
            lges = Format(lges, "0")
            If m1 <> 0 And m <> 0 Then

                ' The combination depends on k.AA and k.kname; a kname that is not listed leaves
                ' gesT at 0, its initial value.
                Select Case k.AA
                    Case 0, 1, 2
                        Select Case k.kname
                            Case "Grundkurs"
                                gesT = (Schr * 2 + lges) / 3
                            Case "GK mit Kurzarbeit"
                                gesT = (Schr + lges) / 3
                            Case "Leistungskurs"
                                gesT = (Schr + lges) / 3 * 2
                            Case Else
                        End Select
                    Case 3
                        Select Case k.kname
                            Case "Grundkurs"
                                gesT = (Schr * 2 + lges) / 3
                            Case "GK mit Kurzarbeit"
                                gesT = (Schr + lges) / 3
                            Case "Leistungskurs"
                                mges = -1
                                gesT = lges
                            Case Else
                        End Select
                    Case 4, 5
                        Select Case k.kname
                            Case "Kurs"
                                gesT = (mges + lges) / 2

                            Case "Kurs mit pr. Leist."
                                gesT = lges
                            Case "W-Seminar"
                                gesT = lges
                            Case Else
                        End Select
                    Case Else
                        mges = -1
                        lges = -1
                        gesT = -1
                End Select
                ' A result from 0 up to, but not including, 1 becomes exactly 0.
                If Int(gesT) = 0 Then gesT = 0
                gesT = Format(gesT, "0")
                ' mgesT holds the whole-number result as text.
                mgesT = CInt(gesT + 0.0000001).ToString

            Else
                gesT = -1
            End If


        Else
            ' verhaeltnis selects the weighting: 0 uses only lges, 1 averages mges and lges
            ' equally, and 2 counts mges twice. Example for 2 with mges 2.33 and lges 3.00:
            ' nmst(4.66 + 3, 3) = 2.55.
            Select Case k.NBspalten.verhaeltnis
                Case 0
                    If m1 <> 0 Then
                        gesT = lges
                    Else
                        gesT = -1
                    End If
                Case 1
                    If m1 <> 0 And m <> 0 Then
                        gesT = nmst(mges + lges, 2)
                    Else
                        gesT = -1
                    End If
                Case 2
                    If m1 <> 0 And m <> 0 Then
                        gesT = nmst(mges * 2 + lges, 3)
                    Else
                        gesT = -1
                    End If
                Case Else
                    mges = -1
                    lges = -1
                    gesT = -1
            End Select
            ' Subtracting 0.00001 before CInt makes an exact half round down: 2.50 gives 2, and
            ' 2.51 gives 3. With gesT = -1, the text is "-1", which the display below skips.
            mgesT = String.Format(CInt(gesT - 0.00001), "0")
        End If


        ' Defaults for labels whose value stays at -1.
        Me.Label9.Text = "---"
        Me.Label10.Text = "---"
        Me.Label11.Text = "---"
        Me.Label12.Text = "---"


        ' In kollegstufe, whole numbers are shown with two digits (7 as "07"); otherwise values
        ' have two decimals, and the rounded overall result appears in Label12, which is hidden in
        ' kollegstufe.
        If k.kollegstufe Then
            If lges >= 0 Then Me.Label10.Text = Format(lges, "00")
            If mges >= 0 Then Me.Label9.Text = Format(mges, "00")
            If gesT >= 0 Then Me.Label11.Text = Format(gesT, "00")
            If gesT >= 0 Then Me.Label12.Text = Format(mgesT, "00")
        Else
            If lges >= 0 Then Me.Label10.Text = Format(lges, "0.00")
            If mges >= 0 Then Me.Label9.Text = Format(mges, "0.00")
            If gesT >= 0 Then Me.Label11.Text = Format(gesT, "0.00")
            If gesT >= 0 Then Me.Label12.Text = Format(CInt(mgesT), "0")
        End If
        Me.Label12.Visible = Not k.kollegstufe
        Me.Label13.Visible = Not k.kollegstufe
    End Sub

    ''' <summary>
    ''' Closes the results panel and returns control to nf.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        nf.Enabled = True

        MenuItem1.Enabled = True
        MenuItem6.Enabled = True
        Panel3.Visible = False
        nf.Focus()
    End Sub

    ''' <summary>
    ''' Divides s by n and cuts the result to v.nbnst decimals by scaling with m = 10 ^ v.nbnst.
    ''' With v.nbrunden set, the scaled value is rounded by CInt, which rounds exact halves to even;
    ''' otherwise it is truncated by Int. Example with nbnst = 2, s = 9.5, n = 4: m * s / n = 237.5,
    ''' which gives 2.38 when rounding and 2.37 when truncating.
    ''' </summary>
    Private Function nmst(ByVal s As Double, ByVal n As Integer) As Double

        Dim m, m1 As Double

        m = 10 ^ v.nbnst
        If v.nbrunden = True Then
            m1 = CInt(m * s / n)
        Else
            ' The 1e-9 added before Int keeps a product that should be a whole number, such as
            ' 237, from being cut down to 236 when binary arithmetic leaves it slightly low.
            m1 = Int(m * s / n + 0.000000001)
        End If
        nmst = m1 / m

    End Function

    ''' <summary>
    ''' Rotates the screen only while a file is loaded, that is, while the menu text is non-empty:
    ''' Angle0 goes to Angle90, Angle90 goes to Angle270, and anything else, including Angle270 and
    ''' Angle180, goes back to Angle0.
    ''' </summary>
    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        If Trim(MenuItem16.Text) = "" Then Exit Sub
        Select Case Microsoft.WindowsCE.Forms.SystemSettings.ScreenOrientation
            Case Microsoft.WindowsCE.Forms.ScreenOrientation.Angle0
                Microsoft.WindowsCE.Forms.SystemSettings.ScreenOrientation = Microsoft.WindowsCE.Forms.ScreenOrientation.Angle90
            Case Microsoft.WindowsCE.Forms.ScreenOrientation.Angle90
                Microsoft.WindowsCE.Forms.SystemSettings.ScreenOrientation = Microsoft.WindowsCE.Forms.ScreenOrientation.Angle270

            Case Else
                Microsoft.WindowsCE.Forms.SystemSettings.ScreenOrientation = Microsoft.WindowsCE.Forms.ScreenOrientation.Angle0
        End Select

    End Sub

End Class
