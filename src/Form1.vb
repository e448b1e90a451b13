Imports System.Text


Public Class Form1
    Dim aktop As Process
    Dim pfad As String

    ''' <summary>
    ''' Adds a node built from the input boxes. The "|" character is rejected because it separates
    ''' the fields stored in each node's text.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If (TextBox1.Text.Contains("|") Or TextBox2.Text.Contains("|") Or TextBox11.Text.Contains("|")) Then
            MsgBox("Ungültiges Zeichen: |")
        Else
            ' The first node becomes the root and stores only the plain label, with no "|" fields.
            ' This matches what TreeView1_AfterLabelEdit allows at level 0.
            If (TreeView1.Nodes.Count = 0) Then
                Dim neu As New TreeNode(TextBox2.Text)
                TreeView1.Nodes.Add(neu)
                TreeView1.SelectedNode = neu
            Else
                ' With nothing selected, new children go under the root.
                If TreeView1.SelectedNode Is Nothing Then TreeView1.SelectedNode = TreeView1.Nodes.Item(0)
                Dim lab As String = TextBox2.Text
                ' A child's text holds three fields: label|edge label|spacing. For example, "B",
                ' "ja" and "2cm" give "B|ja|2cm", and an empty spacing box gives "B|ja|".
                lab &= "|"
                lab &= TextBox1.Text
                lab &= "|"
                lab &= TextBox11.Text
                Dim neu As New TreeNode(lab)
                TreeView1.SelectedNode.Nodes.Add(neu)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Walks the tree depth-first and writes one line per node, prefixed by as many "|" as its
    ''' Level. A root "A" with child "B|ja|" yields "A" then "|B|ja|".
    ''' </summary>
    Private Function sav(ByVal nod As TreeNodeCollection) As String
        Dim res As String = ""

        For Each c As TreeNode In nod
            For u = 1 To c.Level
                res &= "|"
            Next
            res &= c.Text & vbNewLine
            If c.Nodes.Count > 0 Then res &= sav(c.Nodes)
        Next
        Return res
    End Function

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim txt As String
        txt = sav(TreeView1.Nodes)
        ' Overwrites sets.JuB with the contents of pfad, which Form1_Load reads on the next start.
        My.Computer.FileSystem.WriteAllText(My.Application.Info.DirectoryPath & "\sets.JuB", pfad, False)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If MsgBox("Den Knoten löschen?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        If TreeView1.SelectedNode Is Nothing Then Exit Sub

        ' Asks a second time only when the node has children, since removing it drops the whole
        ' subtree.
        If TreeView1.SelectedNode.Nodes.Count > 0 Then
            If MsgBox("Der Knoten enthält Unterknoten! trotzdem löschen?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        End If
        ' For a child node, the parent is selected afterwards so the move and add buttons keep a
        ' target.
        If TreeView1.SelectedNode.Level > 0 Then
            Dim sel As TreeNode = TreeView1.SelectedNode.Parent
            TreeView1.SelectedNode.Remove()
            TreeView1.SelectedNode = sel
        Else
            TreeView1.Nodes.Remove(TreeView1.SelectedNode)
        End If
    End Sub

    ''' <summary>
    ''' Moves the selected node one place up among its siblings by removing it and inserting a clone
    ''' one index earlier. Clone copies the subtree. The root cannot reach here because
    ''' TreeView1_AfterSelect disables this button at level 0.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim kop As TreeNode = TreeView1.SelectedNode.Clone
        Dim index As Short = TreeView1.SelectedNode.Index
        Dim pare As TreeNode = TreeView1.SelectedNode.Parent
        If index = 0 Then Exit Sub
        TreeView1.SelectedNode.Remove()
        pare.Nodes.Insert(index - 1, kop)
        TreeView1.SelectedNode = kop
        TreeView1.Focus()
    End Sub

    Private Sub TreeView1_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles TreeView1.AfterLabelEdit
        If e.Label = "" Then Exit Sub
        ' Cancels edits that would break the field format. The root must contain no "|". A child
        ' must split into exactly three parts, as "B|ja|2cm" does. A cancelled edit gives a
        ' Nothing label, which equals "" in VB and exits early.
        Dim teile As Short = e.Label.Split("|").Count
        If e.Node.Level = 0 And teile > 1 Then e.CancelEdit = True
        If e.Node.Level > 0 And Not teile = 3 Then e.CancelEdit = True
    End Sub

    Private Sub TreeView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView1.DoubleClick
        Dim akt As TreeNode = TreeView1.SelectedNode
        ' Loads the three fields back into the input boxes, reversing the concatenation in
        ' Button1_Click. The root holds only its label.
        If akt.Level = 0 Then TextBox2.Text = akt.Text : Exit Sub
        TextBox11.Text = akt.Text.Split("|")(2)
        TextBox1.Text = akt.Text.Split("|")(1)
        TextBox2.Text = akt.Text.Split("|")(0)
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        If e.Node.Level = 0 Then
            Button3.Enabled = False
            Button4.Enabled = False
        Else
            Button3.Enabled = True
            Button4.Enabled = True
        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If TreeView1.Nodes.Count = 0 Then Exit Sub
        ' Builds the complete tikzpicture. Wurzel, Knoten and Blatt are defined from the three
        ' style boxes, and sibling distances come from the boxes for levels 1 to 5. The final ";"
        ' ends the single \node path that ausser extends with child clauses.
        Dim text As String = "\begin{tikzpicture}["
        text &= "Wurzel/.style={" & TextBox4.Text & vbNewLine
        text &= "},Knoten/.style={" & TextBox3.Text & vbNewLine
        text &= "},Blatt/.style={" & TextBox5.Text & vbNewLine
        text &= "}]\tikzstyle{level 1}=[level distance=1cm, sibling distance=" & TextBox6.Text & "]" & vbNewLine
        text &= "\tikzstyle{level 2}=[level distance=1cm, sibling distance=" & TextBox7.Text & "]" & vbNewLine
        text &= "\tikzstyle{level 3}=[level distance=1cm, sibling distance=" & TextBox8.Text & "]" & vbNewLine
        text &= "\tikzstyle{level 4}=[level distance=1cm, sibling distance=" & TextBox9.Text & "]" & vbNewLine
        text &= "\tikzstyle{level 5}=[level distance=1cm, sibling distance=" & TextBox10.Text & "]" & vbNewLine
        text &= "\node()[Wurzel]{" & TreeView1.Nodes(0).Text & "}" & vbNewLine
        text &= ausser(TreeView1.Nodes(0).Nodes)
        text &= ";\end{tikzpicture}"
        TextBox13.Text = text
    End Sub

    ''' <summary>
    ''' Returns l tab characters for indentation. For l = 0 the loop never runs, so the result stays
    ''' Nothing, which concatenates as empty text.
    ''' </summary>
    Private Function abstand(ByVal l As Object) As String
        For u As Short = 1 To l
            abstand &= vbTab
        Next
    End Function
    ''' <summary>
    ''' Emits one "child" clause per node, recursing into subtrees. Leaves get the Blatt style and
    ''' inner nodes the Knoten style. A non-empty third field adds a per-child sibling distance. A
    ''' level-1 leaf "B|ja|" becomes child{, a tab plus node[Blatt]{B}, edge from parent, node[left]
    ''' {ja}, and a closing brace.
    ''' </summary>
    Private Function ausser(ByVal nod As TreeNodeCollection) As String
        For Each k As TreeNode In nod
            ausser &= "child"
            If k.Nodes.Count = 0 Then
                If Not k.Text.Split("|")(2) = "" Then ausser &= "[sibling distance=" & k.Text.Split("|")(2) & "]"
                ausser &= "{" & vbNewLine
                ausser &= abstand(k.Level) & "node[Blatt]{"
                If k.Text.Contains("|") Then ausser &= k.Text.Split("|")(0) Else ausser &= k.Text
                ausser &= "}" & vbNewLine
            Else
                If Not k.Text.Split("|")(2) = "" Then ausser &= "[sibling distance=" & k.Text.Split("|")(2) & "]"
                ausser &= "{" & vbNewLine
                ausser &= abstand(k.Level) & "node[Knoten]{"
                If k.Text.Contains("|") Then ausser &= k.Text.Split("|")(0) Else ausser &= k.Text
                ausser &= "}" & vbNewLine
                ' Children are written inside the braces before "edge from parent", so the edge
                ' label belongs to this node's own edge.
                ausser &= vbTab & ausser(k.Nodes)
            End If
            ausser &= abstand(k.Level) & "edge from parent " & vbNewLine
            If k.Text.Contains("|") Then
                ausser &= abstand(k.Level) & "node[left] {" & k.Text.Split("|")(1) & "}" & vbNewLine
            End If
            ausser &= "}" & vbNewLine
        Next
    End Function

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Closes a viewer left from the previous preview, so at most one preview started here
        ' stays open. On Unix the viewer runs in the process group that setsid gave xdg-open.
        If Not (aktop Is Nothing OrElse aktop.HasExited) Then aktop.Kill()
        If Environment.OSVersion.Platform = PlatformID.Unix And aktop IsNot Nothing Then Process.Start("pkill", "-KILL -g " & aktop.Id).WaitForExit()
        ' Regenerates the code first, so the preview always matches the current tree and styles.
        Button5_Click(Button5, System.EventArgs.Empty)
        Dim texd As String = "\documentclass{article}" & vbNewLine
        texd &= "\usepackage{tikz}" & vbNewLine
        texd &= "\begin{document}" & TextBox13.Text & "\end{document}"
        ' Encoding.ASCII writes any non-ASCII character, such as an umlaut, as "?".
        My.Computer.FileSystem.WriteAllText(My.Application.Info.DirectoryPath & "\tmp.tex", texd, False, System.Text.Encoding.ASCII)
        Dim pd As New System.Diagnostics.Process
        ' The argument is quoted so that spaces in folder names survive; a FileName needs no quotes.
        ' The compiler is expected at pfad\bin\pdflatex.exe.
        pd.StartInfo = New System.Diagnostics.ProcessStartInfo(pfad & "\bin\pdflatex.exe", """" & My.Application.Info.DirectoryPath & "\tmp.tex""")
        pd.Start()
        ' Waits for pdflatex to finish before the PDF is opened.
        pd.WaitForExit()

        aktop = New System.Diagnostics.Process
        ' Opens the PDF through its shell file association, on Unix through xdg-open in a process
        ' group of its own. The process is kept in aktop so the next preview can close it.
        aktop.StartInfo.FileName = My.Application.Info.DirectoryPath & "\tmp.pdf"
        If Environment.OSVersion.Platform = PlatformID.Unix Then aktop.StartInfo = New ProcessStartInfo("setsid", "xdg-open """ & aktop.StartInfo.FileName.Replace("\", "/") & """")
        aktop.Start()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim kop As TreeNode = TreeView1.SelectedNode.Clone
        Dim index As Short = TreeView1.SelectedNode.Index
        Dim pare As TreeNode = TreeView1.SelectedNode.Parent
        ' Mirrors Button3_Click. The last sibling cannot move further down.
        If index = pare.Nodes.Count - 1 Then Exit Sub
        TreeView1.SelectedNode.Remove()
        pare.Nodes.Insert(index + 1, kop)
        TreeView1.SelectedNode = kop
        TreeView1.Focus()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Regenerates the code so the saved file reflects the current tree.
        Button5_Click(Button5, System.EventArgs.Empty)
        Dim Speicherdialog As New SaveFileDialog
        Speicherdialog.Filter = "Tex-Datei|*.tex|Alle Dateien|*.*"
        Speicherdialog.ShowDialog()
        ' An empty file name means the dialog was cancelled.
        If Speicherdialog.FileName = "" Then Exit Sub
        My.Computer.FileSystem.WriteAllText(Speicherdialog.FileName, TextBox13.Text, False)
    End Sub

    ''' <summary>
    ''' Fills pfad, either from the default folder or from a folder the user picks. Cancelling at
    ''' any prompt closes the form.
    ''' </summary>
    Private Sub neuset()
        If My.Computer.FileSystem.DirectoryExists("C:\Programme\MiKTeX 2.9\miktex\") Then
            pfad = "C:\Programme\MiKTeX 2.9\miktex"
        Else
            If MsgBox("Bitte wählen Sie zunächst Ihren MikTeX-Order aus!" & vbNewLine & "Er befindet sich üblicherweise bei C:\Programme\MiKTeX 2.9\miktex", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then Me.Close() : Exit Sub
            Dim Ordnerdialog As New FolderBrowserDialog
            Ordnerdialog.SelectedPath = "C:\Programme\MiKTeX 2.9\miktex"
            Do
                If Ordnerdialog.ShowDialog() <> DialogResult.OK Then Me.Close() : Exit Sub
                ' The match is unanchored and case-sensitive. "D:\Tools\MiKTeX 2.9\miktex"
                ' matches, while "D:\miktex" and "D:\x\MiKTeX" do not.
                If System.Text.RegularExpressions.Regex.IsMatch(Ordnerdialog.SelectedPath, ".:\\.*\\miktex") Then
                    pfad = Ordnerdialog.SelectedPath
                    Exit Do
                Else
                    If MsgBox("Verzeichnis ist nicht miktex-Ordner!" & vbNewLine & "Bitte einen Ordner wie C:\Programme\MiKTeX 2.9\miktex auswählen", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then Me.Close() : Exit Sub
                End If

            Loop
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Takes the first field of sets.JuB as pfad only if it names a folder that holds
        ' bin\pdflatex.exe. Otherwise neuset asks again.
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\sets.JuB") Then
            Dim txt As String = My.Computer.FileSystem.ReadAllText(My.Application.Info.DirectoryPath & "\sets.JuB")
            Dim felder() As String = txt.Split(Chr(23))
            If Not My.Computer.FileSystem.FileExists(felder(0) & "\bin\pdflatex.exe") Then
                neuset()
            Else
                pfad = felder(0)
            End If
        Else
            neuset()
        End If
    End Sub

End Class
