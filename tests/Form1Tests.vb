''' <summary>
''' Drives Form1 as a user would: the shown form, the path box, the Load and Save buttons and the tree.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own random folder under the temp path, so table files never collide
    ''' between tests.
    ''' </summary>
    Private ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
    Private ReadOnly Editor As New Form1

    Public Sub New()
        IO.Directory.CreateDirectory(Folder)
        ' The form must be visible, because PerformClick raises Click only on a button that can be
        ' selected.
        Editor.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Editor.Dispose()
        ' The form is disposed first, then the folder and every table in it is deleted
        ' recursively.
        IO.Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' Writes 1921 records whose keys run from 1920 down to 0, so key order is the reverse of
    ''' file order; record n is in category n Mod categories.Length and names itself in column 332.
    ''' </summary>
    Private Function WriteTable(ByVal name As String, ByVal ParamArray categories() As String) As String
        Dim path As String = IO.Path.Combine(Folder, name)
        ' VB array bounds are inclusive: 1921 lines and 333 fields, and unset fields join as empty
        ' text between tabs.
        Dim lines(1920) As String
        For n As Integer = 0 To 1920
            Dim fields(332) As String
            ' For example, n = 0 writes key 1920 in categories(0), and n = 1920 writes key 0.
            fields(0) = CStr(1920 - n)
            fields(1) = categories(n Mod categories.Length)
            fields(332) = "Name " & fields(0)
            lines(n) = Join(fields, vbTab)
        Next
        IO.File.WriteAllLines(path, lines)
        Return path
    End Function

    Private Sub LoadTable(ByVal path As String)
        Editor.tPath.Text = path
        Editor.bLoad.PerformClick()
    End Sub

    Private Function Texts(ByVal nodes As TreeNodeCollection) As String()
        ' Keeps the collection's display order, so the asserts check sorting as well as content.
        Return (From node As TreeNode In nodes Select node.Text).ToArray()
    End Function

    Private Function Rows() As String()
        ' Each row becomes its cells joined by "|", for example "0|5|Tag Index".
        Return (From item As ListViewItem In Editor.ListView1.Items
                Select String.Join("|", From cell As ListViewItem.ListViewSubItem In item.SubItems Select cell.Text)).ToArray()
    End Function

    <Fact> Public Sub StartLoadsTheDefaultPathFromTheWorkingFolder()
        WriteTable("protos.tab", "obj_t_npc")
        Dim start As String = Environment.CurrentDirectory
        ' With no path typed, Load must resolve protos.tab against the working folder; Finally
        ' restores it even if the click throws.
        Environment.CurrentDirectory = Folder
        Try
            Editor.bLoad.PerformClick()
        Finally
            Environment.CurrentDirectory = start
        End Try
        ' A single category holds all 1921 keys.
        Assert.Equal(1921, Editor.TreeView1.Nodes(0).Nodes.Count)
    End Sub

    <Fact> Public Sub LoadListsCategoriesAlphabeticallyWithTheirKeysInNumericOrder()
        LoadTable(WriteTable("t.tab", "obj_t_weapon", "obj_t_armor", "obj_t_npc"))
        Dim tree As TreeNodeCollection = Editor.TreeView1.Nodes
        Assert.Equal({"obj_t_armor", "obj_t_npc", "obj_t_weapon"}, Texts(tree))
        ' obj_t_armor gets n Mod 3 = 1, that is n = 1 to 1918, so its keys run from 1919 down to
        ' 2, and in ascending order they are 2, 5, 8, 11.
        Assert.Equal({"2", "5", "8", "11"}, Texts(tree(0).Nodes).Take(4))
        ' Residue 0 covers n = 0 to 1920, giving 641 weapons, while armor and npc get 640 each.
        Assert.Equal({640, 640, 641}, From node As TreeNode In tree Select node.Nodes.Count)
    End Sub

    <Fact> Public Sub SelectingAKeyListsItsFilledFieldsAndACategoryLeavesThem()
        LoadTable(WriteTable("t.tab", "obj_t_weapon", "obj_t_armor", "obj_t_npc"))
        ' This is the second armor key, 5, and only its non-empty columns 0, 1 and 332 are listed.
        Editor.TreeView1.SelectedNode = Editor.TreeView1.Nodes(0).Nodes(1)
        Dim shown As String() = {"0|5|Tag Index", "1|obj_t_armor|Object Type", "332|Name 5|NPC Name"}
        Assert.Equal(shown, Rows())
        Editor.TreeView1.SelectedNode = Editor.TreeView1.Nodes(1)
        ' Selecting a category node must leave the previous key's rows in place.
        Assert.Equal(shown, Rows())
    End Sub

    <Fact> Public Sub SaveWritesTheRecordsInKeyOrderToThePathInTheBox()
        Dim path As String = WriteTable("t.tab", "obj_t_npc", "obj_t_food")
        Dim table As String() = IO.File.ReadAllLines(path)
        Editor.tPath.Text = path
        Editor.bSave.PerformClick()
        ' Saving before any Load must leave the file exactly as written.
        Assert.Equal(table, IO.File.ReadAllLines(path))
        LoadTable(path)
        Editor.tPath.Text = IO.Path.Combine(Folder, "copy.tab")
        Editor.bSave.PerformClick()
        ' Keys were written from 1920 down to 0, so saving in ascending key order yields the
        ' reversed file, with categories interleaved.
        Assert.Equal(table.Reverse(), IO.File.ReadAllLines(Editor.tPath.Text))
    End Sub

    <Fact> Public Sub ResizeFitsTheTreeAndTheListToTheWindowHeight()
        Editor.Height = 500
        ' A 500-pixel window gives each control 420, that is 80 less.
        Assert.Equal(420, Editor.TreeView1.Height)
        Assert.Equal(420, Editor.ListView1.Height)
    End Sub

    <Fact> Public Sub LoadAgainAfterASelectionShowsEveryCategoryOfTheNewTable()
        LoadTable(WriteTable("two.tab", "b", "a"))
        Editor.TreeView1.SelectedNode = Editor.TreeView1.Nodes(0).Nodes(0)
        Dim five As String = WriteTable("five.tab", "e", "d", "c", "b", "a")
        LoadTable(five)
        ' Loading the same file twice must not duplicate categories.
        LoadTable(five)
        Assert.Equal({"a", "b", "c", "d", "e"}, Texts(Editor.TreeView1.Nodes))
        ' This gives c10 to c41, 32 names whose two-digit suffixes sort the same alphabetically
        ' and numerically.
        Dim many As String() = (From n In Enumerable.Range(10, 32) Select "c" & n).ToArray()
        LoadTable(WriteTable("many.tab", many))
        Assert.Equal(many, Texts(Editor.TreeView1.Nodes))
    End Sub
End Class
