<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives Form1 shown as the program shows it. Message boxes and dialogs are answered from a
''' timer, in the order queued; a modal window that no answer is queued for is cancelled and
''' noted in gesehen, so a test can tell that no question came.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Folder of the assembly that holds Form1; sets.JuB, baum.tex and tmp.pdf are all read and
    ''' written here.
    ''' </summary>
    Shared ReadOnly Ordner As String = Path.GetDirectoryName(GetType(Tikz_Baum.Form1).Assembly.Location)
    ''' <summary>
    ''' Climbs five levels from that folder to stubs/miktex; GetFullPath removes the ".." parts, so
    ''' the value can equal what the form writes back when it closes.
    ''' </summary>
    Shared ReadOnly Miktex As String = Path.GetFullPath(Path.Combine(Ordner, "../../../../../stubs/miktex"))
    ''' <summary>
    ''' The form reads this file at start; the constructor writes Miktex into it, so a test only
    ''' sees the first-start questions if it deletes the file.
    ''' </summary>
    Shared ReadOnly SetsJuB As String = Path.Combine(Ordner, "sets.JuB")
    ''' <summary>
    ''' Answers are used first in, first out, one per modal window met by uhr_Tick.
    ''' </summary>
    Private ReadOnly warteschlange As New Queue(Of Action(Of Form))
    ''' <summary>
    ''' For a window with a msgbox_text field its text is recorded, otherwise its type name, so
    ''' tests can compare the exact sequence of questions.
    ''' </summary>
    Private ReadOnly gesehen As New List(Of String)
    ''' <summary>
    ''' The timer keeps ticking while a modal window runs its own message loop, which lets it answer
    ''' windows opened inside PerformClick or Show.
    ''' </summary>
    Private WithEvents uhr As New Timer With {.Interval = 50}
    Private f As Tikz_Baum.Form1

    ''' <summary>
    ''' xUnit creates a new instance for each test, so every test starts with an empty queue and a
    ''' sets.JuB that names the stub folder.
    ''' </summary>
    Public Sub New()
        File.WriteAllText(SetsJuB, Miktex)
    End Sub

    ''' <summary>
    ''' The timer is stopped first, so no tick touches a window while the form is being disposed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        uhr.Stop()
        If f IsNot Nothing Then f.Dispose()
    End Sub

    ''' <summary>
    ''' The timer starts before Show, so questions raised while the form loads are answered too;
    ''' DoEvents lets the pending load messages run before the test continues.
    ''' </summary>
    Private Sub Starten()
        f = New Tikz_Baum.Form1
        uhr.Start()
        f.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Queues one action per answer, in argument order; setting DialogResult on a modal window
    ''' closes it.
    ''' </summary>
    Private Sub Antworten(ParamArray r() As DialogResult)
        For Each x In r
            warteschlange.Enqueue(Sub(m) m.DialogResult = x)
        Next
    End Sub

    ''' <summary>
    ''' Handles at most one modal window per tick; a window opened from it waits for a later tick. A
    ''' window with nothing queued is closed with Cancel and is still recorded.
    ''' </summary>
    Private Sub uhr_Tick(sender As Object, e As EventArgs) Handles uhr.Tick
        For Each m As Form In Application.OpenForms
            If m.Modal Then
                Dim text = m.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                gesehen.Add(If(text Is Nothing, m.GetType().Name, text.GetValue(m).ToString()))
                If warteschlange.Count > 0 Then warteschlange.Dequeue()(m) Else m.DialogResult = DialogResult.Cancel
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Depth-first over all descendants, each control placed before its own children; c itself is
    ''' left out, so for form, panel, button it gives panel, button.
    ''' </summary>
    Private Shared Function Alle(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(k) Alle(k).Prepend(k))
    End Function

    ''' <summary>
    ''' Fills the label, path-text and distance boxes and clicks add; where the node goes depends on
    ''' the selection at that moment.
    ''' </summary>
    Private Sub Knoten(label As String, Optional pfadText As String = "", Optional abstand As String = "")
        f.TextBox2.Text = label : f.TextBox1.Text = pfadText : f.TextBox11.Text = abstand
        f.Button1.PerformClick()
    End Sub

    ''' <summary>A - B|ja| - C|nein|1cm, and A - D|x|2cm, with D selected.</summary>
    Private Sub Baum()
        Knoten("A")
        Knoten("B", "ja")
        f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes(0)
        Knoten("C", "nein", "1cm")
        ' With nothing selected, the new node D becomes a child of the root A, as the first test
        ' checks.
        f.TreeView1.SelectedNode = Nothing
        Knoten("D", "x", "2cm")
        ' D stays selected, which the remove, move and double-click tests rely on.
        f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes(1)
    End Sub

    <Fact>
    Public Sub Hinzufuegen_macht_Wurzel_und_Kinder()
        Starten()
        Baum()
        Dim a = f.TreeView1.Nodes(0)
        Assert.Equal(1, f.TreeView1.Nodes.Count)
        Assert.Equal("A", a.Text)
        ' A child's text is label|path|distance; an empty distance leaves a trailing bar, as in
        ' "B|ja|".
        Assert.Equal({"B|ja|", "D|x|2cm"}, a.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        Assert.Equal("C|nein|1cm", a.Nodes(0).Nodes(0).Text)
    End Sub

    <Fact>
    Public Sub Hinzufuegen_weist_Strich_in_jedem_Feld_ab()
        Starten()
        Knoten("A")
        ' Each round adds a valid B first, then puts a bar into one box and clicks again; the OK
        ' queued beforehand answers the message for that refused click.
        For Each box In {f.TextBox2, f.TextBox1, f.TextBox11}
            Antworten(DialogResult.OK)
            Knoten("B", "ja", "1cm")
            box.Text = "a|b"
            f.Button1.PerformClick()
        Next
        Assert.Equal(Enumerable.Repeat("Ungültiges Zeichen: |", 3), gesehen)
        ' Only the three valid adds went through, so A has three children and each refused click
        ' added nothing.
        Assert.Equal(3, f.TreeView1.Nodes(0).Nodes.Count)
    End Sub

    <Fact>
    Public Sub Entfernen_loescht_Blatt_und_waehlt_Elternknoten()
        Starten()
        Baum()
        ' D is a leaf, so one Yes is enough to remove it.
        Antworten(DialogResult.Yes)
        f.Button2.PerformClick()
        Assert.Equal(1, f.TreeView1.Nodes(0).Nodes.Count)
        Assert.Same(f.TreeView1.Nodes(0), f.TreeView1.SelectedNode)
    End Sub

    <Fact>
    Public Sub Entfernen_fragt_bei_Unterknoten_zweimal()
        Starten()
        Baum()
        Dim b = f.TreeView1.Nodes(0).Nodes(0)
        f.TreeView1.SelectedNode = b
        ' B has child C; a No to the first question stops the removal.
        Antworten(DialogResult.No)
        f.Button2.PerformClick()
        ' Yes then No passes the first question but stops at the second, so three questions have
        ' been seen so far and B is still in place.
        Antworten(DialogResult.Yes, DialogResult.No)
        f.Button2.PerformClick()
        Assert.Equal(3, gesehen.Count)
        Assert.Same(b, f.TreeView1.Nodes(0).Nodes(0))
        Antworten(DialogResult.Yes, DialogResult.Yes)
        f.Button2.PerformClick()
        Assert.Equal({"D|x|2cm"}, f.TreeView1.Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        Assert.Same(f.TreeView1.Nodes(0), f.TreeView1.SelectedNode)
    End Sub

    <Fact>
    Public Sub Hoch_und_Runter_verschieben_mit_Unterbaum_in_Grenzen()
        Starten()
        Baum()
        Dim a = f.TreeView1.Nodes(0)
        Dim Reihe = Function() String.Join(",", a.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        ' D is last, so Button4 (down) leaves the order unchanged.
        f.Button4.PerformClick()
        Assert.Equal("B|ja|,D|x|2cm", Reihe())
        f.Button3.PerformClick()
        Assert.Equal("D|x|2cm,B|ja|", Reihe())
        Assert.Equal("D|x|2cm", f.TreeView1.SelectedNode.Text)
        ' D is already first, so Button3 (up) leaves the order unchanged.
        f.Button3.PerformClick()
        Assert.Equal("D|x|2cm,B|ja|", Reihe())
        f.TreeView1.SelectedNode = a.Nodes(1)
        f.Button3.PerformClick()
        Assert.Equal("B|ja|,D|x|2cm", Reihe())
        ' B moved back up with its subtree, and the selection stayed on B.
        Assert.Equal("C|nein|1cm", f.TreeView1.SelectedNode.Nodes(0).Text)
        f.TreeView1.SelectedNode = a
        ' Neither move button is enabled when the root is selected.
        Assert.False(f.Button3.Enabled Or f.Button4.Enabled)
    End Sub

    <Fact>
    Public Sub Bearbeiten_verwirft_falsches_Feldformat()
        Starten()
        Baum()
        ' Starts a label edit, writes into the TextBox the TreeView shows while editing, and
        ' commits, since EndEdit(False) does not cancel.
        Dim Bearbeite = Sub(n As TreeNode, text As String)
                            n.BeginEdit()
                            Alle(f.TreeView1).OfType(Of TextBox).Single().Text = text
                            n.EndEdit(False)
                        End Sub
        Dim a = f.TreeView1.Nodes(0)
        Bearbeite(a, "A|b")
        Bearbeite(a.Nodes(1), "D|y")
        Bearbeite(a.Nodes(0), "B|ja|nein|1cm")
        ' A bar in the root, two fields and four fields are all refused, and each text is kept.
        Assert.Equal({"A", "D|x|2cm", "B|ja|"}, {a.Text, a.Nodes(1).Text, a.Nodes(0).Text})
        Bearbeite(a, "Wurzel")
        Bearbeite(a.Nodes(1), "E|y|3cm")
        ' A root without a bar and a child with exactly three fields are accepted.
        Assert.Equal({"Wurzel", "E|y|3cm"}, {a.Text, a.Nodes(1).Text})
    End Sub

    <Fact>
    Public Sub Doppelklick_laedt_die_drei_Felder()
        Starten()
        Baum()
        ' OnDoubleClick is protected, so it is called through reflection; it raises the
        ' DoubleClick event on the TreeView.
        Dim Doppelklick = Sub() GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.TreeView1, {EventArgs.Empty})
        Doppelklick()
        Assert.Equal({"D", "x", "2cm"}, {f.TextBox2.Text, f.TextBox1.Text, f.TextBox11.Text})
        f.TreeView1.SelectedNode = f.TreeView1.Nodes(0)
        Doppelklick()
        ' For the root only the label is checked.
        Assert.Equal("A", f.TextBox2.Text)
    End Sub

    <Fact>
    Public Sub Code_erstellen_schreibt_den_ganzen_Baum()
        Starten()
        Baum()
        ' The three style boxes fill the Wurzel, Knoten and Blatt styles.
        f.TextBox4.Text = "W" : f.TextBox3.Text = "K" : f.TextBox5.Text = "B"
        f.Button5.PerformClick()
        ' The root gets Wurzel, B (which has children) Knoten, the leaves Blatt; a child with a
        ' distance gets sibling distance, one without gets plain child; each depth adds one tab,
        ' so C, at depth two, has two.
        Dim erwartet = String.Join(vbCrLf, {
            "\begin{tikzpicture}[Wurzel/.style={W",
            "},Knoten/.style={K",
            "},Blatt/.style={B",
            "}]\tikzstyle{level 1}=[level distance=1cm, sibling distance=3cm]",
            "\tikzstyle{level 2}=[level distance=1cm, sibling distance=2cm]",
            "\tikzstyle{level 3}=[level distance=1cm, sibling distance=1cm]",
            "\tikzstyle{level 4}=[level distance=1cm, sibling distance=5mm]",
            "\tikzstyle{level 5}=[level distance=1cm, sibling distance=2mm]",
            "\node()[Wurzel]{A}",
            "child{",
            "»node[Knoten]{B}",
            "»child[sibling distance=1cm]{",
            "»»node[Blatt]{C}",
            "»»edge from parent ",
            "»»node[left] {nein}",
            "}",
            "»edge from parent ",
            "»node[left] {ja}",
            "}",
            "child[sibling distance=2cm]{",
            "»node[Blatt]{D}",
            "»edge from parent ",
            "»node[left] {x}",
            "}",
            ";\end{tikzpicture}"}).Replace("»", vbTab)
        Assert.Equal(erwartet, f.TextBox13.Text)
    End Sub

    <Fact>
    Public Sub Tex_speichern_schreibt_Code_in_gewaehlte_Datei()
        Dim datei = Path.Combine(Ordner, "baum.tex")
        File.Delete(datei)
        Starten()
        Baum()
        ' A cancelled save dialog writes no file.
        Antworten(DialogResult.Cancel)
        f.Button7.PerformClick()
        Assert.False(File.Exists(datei))
        warteschlange.Enqueue(Sub(m)
                                  ' Types the path into the first empty ComboBox of the dialog and
                                  ' presses its Save button.
                                  Alle(m).OfType(Of ComboBox).First(Function(c) c.Text = "").Text = datei
                                  Alle(m).OfType(Of Button).First(Function(b) b.Text = "Save").PerformClick()
                              End Sub)
        f.Button7.PerformClick()
        ' Button5 was never clicked, yet the file and TextBox13 both hold the code, so Button7
        ' also generates the code before saving.
        Assert.Equal(f.TextBox13.Text, File.ReadAllText(datei))
        Assert.StartsWith("\begin{tikzpicture}", f.TextBox13.Text)
    End Sub

    <Fact>
    Public Sub Schliessen_speichert_MiKTeX_Ordner_fuer_den_naechsten_Start()
        Starten()
        ' Deleted after start, so only closing can write the file again.
        File.Delete(SetsJuB)
        f.Close()
        Assert.Equal(Miktex, File.ReadAllText(SetsJuB))
        Starten()
        ' With the folder saved, the second start asks nothing and the form stays open.
        Assert.Empty(gesehen)
        Assert.True(f.Visible)
    End Sub

    <Fact>
    Public Sub Erster_Start_fragt_nach_Ordner_und_schliesst_bei_Abbruch()
        Dim frage = "Bitte wählen Sie zunächst Ihren MikTeX-Order aus!" & vbNewLine & "Er befindet sich üblicherweise bei C:\Programme\MiKTeX 2.9\miktex"
        File.Delete(SetsJuB)
        Antworten(DialogResult.Cancel)
        Starten()
        Assert.True(f.IsDisposed)
        ' OK goes on to a folder dialog, recorded as DialogForm; cancelling it also disposes the
        ' form.
        Antworten(DialogResult.OK, DialogResult.Cancel)
        Starten()
        Assert.True(f.IsDisposed)
        Antworten(DialogResult.OK)
        warteschlange.Enqueue(Sub(m)
                                  Dim baum = Alle(m).OfType(Of TreeView).Single()
                                  ' Picks the first child of the first tree node and confirms;
                                  ' that folder is refused, and the final Cancel closes the form.
                                  baum.SelectedNode = baum.Nodes(0).Nodes(0)
                                  Alle(m).OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                              End Sub)
        Antworten(DialogResult.Cancel)
        Starten()
        Assert.True(f.IsDisposed)
        Dim nicht = "Verzeichnis ist nicht miktex-Ordner!" & vbNewLine & "Bitte einen Ordner wie C:\Programme\MiKTeX 2.9\miktex auswählen"
        Assert.Equal({frage, frage, "DialogForm", frage, "DialogForm", nicht}, gesehen)
    End Sub

    <Fact>
    Public Sub Test_PDF_entsteht_mit_pdflatex_bei_jedem_Klick()
        Dim pdf = Path.Combine(Ordner, "tmp.pdf")
        Starten()
        Baum()
        Try
            For i = 1 To 2
                ' Deleting the file first means each click must create tmp.pdf anew.
                File.Delete(pdf)
                f.Button6.PerformClick()
                Assert.Equal("%PDF", Text.Encoding.ASCII.GetString(File.ReadAllBytes(pdf), 0, 4))
            Next
        Finally
            ' Reads the private field aktop; if it holds a process, its Id is passed to pkill -g,
            ' and the test waits for pkill to exit.
            Dim betrachter As Process = GetType(Tikz_Baum.Form1).GetField("aktop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
            If betrachter IsNot Nothing Then Process.Start("pkill", "-g " & betrachter.Id).WaitForExit()
        End Try
    End Sub
End Class
