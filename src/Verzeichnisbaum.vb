Imports System.IO

''' <summary>
''' Folder tree TV with the path box Pfad. treepath is the chosen folder ending in a separator;
''' a folder with more files than SubNodeSize shows virtual sub-folders of SubNodeSize files each.
''' </summary>
Public Class Verzeichnisbaum
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The tree shows folders plus virtual range nodes. Each node's Tag holds either a folder path
    ''' or a "folder|start" pair, and the code reads paths from Tag, not from Text.
    ''' </summary>
    Friend WithEvents TV As New TreeView
    Friend WithEvents Pfad As New TextBox
    Public treepath As String = ""
    Public treeuser As Boolean
    Public pathOk As Boolean
    Public deutsch As Boolean = True
    Public gefunden As Boolean
    Public treefehler As String = ""
    ''' <summary>
    ''' At 0 or below, TV_BeforeExpand adds no virtual range nodes.
    ''' </summary>
    Public SubNodeSize As Integer = 100
    ''' <summary>First file (from 0) and number of files of the chosen virtual sub-folder; 0, 0 for the whole folder.</summary>
    Public BereichVon, BereichAnzahl As Integer

    ''' <summary>
    ''' Separates the folder from the start index in a virtual node's tag. Folder tags are tested
    ''' for it with Contains, which relies on "|" never occurring in a folder path.
    ''' </summary>
    Private Const VIRTUELL As String = "|"

    Public Sub New()
        Pfad.Dock = DockStyle.Top
        TV.Dock = DockStyle.Fill
        TV.HideSelection = False
        ' Pfad is added after TV, so WinForms docks it first. It takes the top strip and leaves
        ' the rest to the Fill-docked TV.
        Controls.Add(TV)
        Controls.Add(Pfad)
    End Sub

    ''' <summary>The drives as roots; CD drives only when NoCDRom is "N". Roots inside another root are left out.</summary>
    Private Sub Wurzeln()
        TV.Nodes.Clear()
        Dim namen As New List(Of String)
        For Each d As DriveInfo In DriveInfo.GetDrives
            Select Case d.DriveType
                Case DriveType.Fixed, DriveType.Removable, DriveType.Network
                Case DriveType.CDRom
                    ' Only "J" skips CD drives; any other value keeps them.
                    If NoCDRom = "J" Then Continue For
                Case Else
                    Continue For
            End Select
            ' A drive name starting with a name already listed is dropped. Drives are checked in
            ' the order GetDrives returns them.
            If Not namen.Exists(Function(n) d.Name.StartsWith(n)) Then namen.Add(d.Name)
        Next
        For Each n As String In namen
            Knoten(TV.Nodes, n, n)
        Next
    End Sub

    Private Function Knoten(ByVal liste As TreeNodeCollection, ByVal text As String, ByVal tag As String) As TreeNode
        Dim k As TreeNode = liste.Add(tag, text)
        k.Tag = tag
        ' The empty placeholder child makes the node show an expand sign. TV_BeforeExpand clears
        ' it and fills in the real children, so folders are only read when opened. Virtual nodes
        ' get no placeholder and cannot expand.
        If Not tag.Contains(VIRTUELL) Then k.Nodes.Add("")
        Return k
    End Function

    ''' <summary>Fills a folder node: its sub-folders, then virtual sub-folders for many files.</summary>
    Private Sub TV_BeforeExpand(ByVal sender As Object, ByVal e As TreeViewCancelEventArgs) Handles TV.BeforeExpand
        Dim ordner As String = CStr(e.Node.Tag)
        If ordner.Contains(VIRTUELL) Then Exit Sub
        e.Node.Nodes.Clear()
        Try
            Dim dirs() As String = Directory.GetDirectories(ordner)
            Array.Sort(dirs)
            For Each d As String In dirs
                ' Hidden folders get no node, so Splitten reports a hidden target as not in the
                ' tree.
                If (New DirectoryInfo(d).Attributes And FileAttributes.Hidden) <> 0 Then Continue For
                Knoten(e.Node.Nodes, Path.GetFileName(d), BSlash(d))
            Next
            Dim n As Integer = Directory.GetFiles(ordner).Length
            ' Example: 250 files with SubNodeSize 100 give "[1 - 100]", "[101 - 200]" and "[201 -
            ' 250]", tagged with the starts 0, 100 and 200.
            If SubNodeSize > 0 And n > SubNodeSize Then
                For von As Integer = 0 To n - 1 Step SubNodeSize
                    Knoten(e.Node.Nodes, "[" & (von + 1) & " - " & Math.Min(n, von + SubNodeSize) & "]", ordner & VIRTUELL & von)
                Next
            End If
        Catch ex As Exception
            ' After an error such as denied access, the node keeps only the children added before
            ' it, and the message waits in treefehler.
            treefehler = ex.Message
        End Try
    End Sub

    Private Sub TV_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles TV.AfterSelect
        ' A folder tag splits into one part. A virtual tag splits into the folder and the start
        ' index.
        Dim teile() As String = CStr(e.Node.Tag).Split(VIRTUELL)
        treepath = teile(0)
        BereichVon = 0
        BereichAnzahl = 0
        If teile.Length > 1 Then
            BereichVon = CInt(teile(1))
            BereichAnzahl = SubNodeSize
        End If
        Dim nutzer As String = Environment.GetEnvironmentVariable("USERPROFILE")
        ' The user-profile path also goes through BSlash, so a folder that merely shares the
        ' profile name as a prefix does not count.
        treeuser = nutzer <> "" AndAlso treepath.StartsWith(BSlash(nutzer))
        Pfad.Text = treepath
        pathOk = Directory.Exists(treepath)
    End Sub

    ''' <summary>Opens the tree down to treepath and shows it in Pfad.</summary>
    Public Sub Splitten()
        gefunden = False
        treefehler = ""
        BereichVon = 0
        BereichAnzahl = 0
        If treepath Is Nothing Then treepath = ""
        treepath = treepath.Replace("\", Path.DirectorySeparatorChar)
        ' BSlash is also applied to the folder tags, so treepath and the tags share one form for
        ' the comparisons below.
        If treepath <> "" Then treepath = BSlash(treepath)
        Pfad.Text = treepath
        pathOk = Directory.Exists(treepath)
        If Not pathOk Then
            If deutsch Then treefehler = "Verzeichnis nicht gefunden: " & treepath Else treefehler = "Folder not found: " & treepath
            Exit Sub
        End If
        ' Roots are built once; later calls reuse the nodes already expanded.
        If TV.Nodes.Count = 0 Then Wurzeln()
        Dim liste As TreeNodeCollection = TV.Nodes
        Dim k As TreeNode = Nothing
        Do
            Dim nächster As TreeNode = Nothing
            For Each n As TreeNode In liste
                Dim t As String = CStr(n.Tag)
                ' At each level, the longest folder tag that prefixes treepath, ignoring case, is
                ' followed. Example: "C:\Bilder\2020\" goes through "C:\" and "C:\Bilder\" to the
                ' matching node.
                If Not t.Contains(VIRTUELL) AndAlso treepath.StartsWith(t, StringComparison.OrdinalIgnoreCase) Then
                    If nächster Is Nothing OrElse t.Length > CStr(nächster.Tag).Length Then nächster = n
                End If
            Next
            If nächster Is Nothing Then Exit Do
            k = nächster
            If String.Equals(CStr(k.Tag), treepath, StringComparison.OrdinalIgnoreCase) Then Exit Do
            ' Expand raises BeforeExpand, which reads the child folders that the next pass
            ' searches.
            k.Expand()
            liste = k.Nodes
        Loop
        If k Is Nothing OrElse Not String.Equals(CStr(k.Tag), treepath, StringComparison.OrdinalIgnoreCase) Then
            If deutsch Then treefehler = "Verzeichnis nicht im Baum: " & treepath Else treefehler = "Folder not in the tree: " & treepath
            Exit Sub
        End If
        gefunden = True
        TV.SelectedNode = k
        k.EnsureVisible()
    End Sub

    ''' <summary>A path typed into Pfad and confirmed with Enter is opened in the tree.</summary>
    Private Sub Pfad_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Pfad.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        treepath = Pfad.Text
        Splitten()
        If Not gefunden Then WriteProt(treefehler, 0, "R")
        ' Stops Enter from reaching the TextBox.
        e.SuppressKeyPress = True
    End Sub

End Class
