''' <summary>
''' Reads a fixed number of tab-separated records from the file named in tPath, groups them in the
''' tree by their second field, and lists the non-empty fields of the record picked there.
''' Form1_Load must run first, because it sizes the arrays every later handler indexes. Loading
''' sorts records by the integer in their first field and categories alphabetically. Save writes the
''' records back in that sorted order, one tab-joined line each.
''' </summary>
Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    <System.STAThread()> Public Shared Sub Main()
        Application.Run(New Form1)
    End Sub

    Private ProtosData() As Proto
    ''' <summary>
    ''' Parallel to ProtosData; SortProtos reorders both arrays together by these keys.
    ''' </summary>
    Private ProtosKeys() As Integer
    Private ProtosColumns() As String

    Private CatList() As String
    Private CatKeys() As Integer
    Private CatCount As Integer

    Private TableData As DataTable

    ''' <summary>
    ''' i is shared by the load, save and selection handlers, while DisplayProto loops with j.
    ''' </summary>
    Private i As Integer
    Private j As Integer

    ''' <summary>
    ''' Keeps one entry per distinct category text, with the key of the first record seen in it.
    ''' Load gives a slot for each record.
    ''' </summary>
    Private Sub CatListAdd(ByRef entry() As String)
        Dim key As Integer = CInt(entry(0))
        Dim text As String = entry(1)
        Dim n As Integer
        ' Only the first record seen in a category sets its key; if lines keyed 12 then 5 share a
        ' category, CatKeys keeps 12.
        For n = 0 To CatCount - 1
            If CatList(n) = text Then
                Exit Sub
            End If
        Next
        CatList(CatCount) = text
        CatKeys(CatCount) = key
        CatCount += 1
    End Sub
    Private Sub UpdateCatList()
        ' Trims both arrays to the categories found, then sorts the texts alphabetically and
        ' carries each key along.
        ReDim Preserve CatList(CatCount - 1)
        ReDim Preserve CatKeys(CatCount - 1)
        Array.Sort(CatList, CatKeys)
    End Sub
    Private Sub SortProtos()
        Array.Sort(ProtosKeys, ProtosData)
    End Sub

    Private Sub DisplayProto(ByVal index As Integer)
        Dim data() As String = ProtosData(index).Data
        ListView1.Items.Clear()
        ListView1.BeginUpdate()
        For j = 0 To data.Length - 1
            ' Empty fields are skipped, but the number shown stays the field's position, which
            ' also picks its description from ProtosColumns.
            If data(j) <> "" Then
                Dim item As New ListViewItem(CStr(j))
                item.SubItems.Add(data(j))
                item.SubItems.Add(ProtosColumns(j))
                ListView1.Items.Add(item)
            End If
        Next
        ListView1.EndUpdate()
    End Sub

    Private Sub bLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bLoad.Click
        Dim file As New IO.StreamReader(tPath.Text)
        CatCount = 0
        ReDim CatList(ProtosData.Length - 1)
        ReDim CatKeys(ProtosData.Length - 1)

        Try
            For i = 0 To ProtosData.Length - 1
                ProtosData(i).Data = Split(file.ReadLine, vbTab)
                ' Each line needs at least two fields with an integer first, or CInt here or the
                ' category lookup fails.
                ProtosKeys(i) = CInt(ProtosData(i).Data(0))
                CatListAdd(ProtosData(i).Data)
            Next
        Finally
            file.Close()
        End Try
        SortProtos()
        UpdateCatList()

        TreeView1.BeginUpdate()
        TreeView1.Nodes.Clear()
        For i = 0 To CatList.Length - 1
            TreeView1.Nodes.Add(New TreeNode(CatList(i)))
        Next
        For i = 0 To ProtosData.Length - 1
            ' IndexOf gives the node index because category nodes were added in CatList's sorted
            ' order.
            TreeView1.Nodes(Array.IndexOf(CatList, ProtosData(i).Data(1))).Nodes.Add(New TreeNode(ProtosData(i).Data(0)))
        Next
        TreeView1.EndUpdate()

    End Sub

    Private Sub bSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSave.Click
        ' Only a Load that read every record fills the last one; before that there is nothing to write.
        If ProtosData(ProtosData.Length - 1).Data Is Nothing Then
            Exit Sub
        End If
        Dim file As New IO.StreamWriter(tPath.Text, False)
        For i = 0 To ProtosData.Length - 1
            file.WriteLine(Join(ProtosData(i).Data, vbTab))
        Next
        file.Close()
    End Sub

    Public Structure Proto
        Public Data() As String
    End Structure

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Upper bounds, so these hold 1921 records and 401 column descriptions; Load gives the
        ' category lists a slot for each record.
        ReDim ProtosData(1920)
        ReDim ProtosKeys(1920)
        ReDim ProtosColumns(400)
        SetProtosColumns(ProtosColumns)
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Dim found As Integer
        Dim pathParts() As String = Split(TreeView1.SelectedNode.FullPath, "\")
        ' Only record nodes have a two-part path, category then key, so selecting a category node
        ' does nothing.
        If pathParts.Length <> 2 Then
            Exit Sub
        End If
        For i = 0 To ProtosData.Length - 1
            If ProtosData(i).Data(0) = pathParts(1) Then
                found = i
                ' Pushing i past the end stops at the first match; with no match, found stays 0
                ' and record 0 is shown.
                i = ProtosData.Length
            End If
        Next
        DisplayProto(found)
    End Sub


    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        ' Both lists keep 80 pixels less than the form's height.
        TreeView1.Height = Me.Height - 80
        ListView1.Height = Me.Height - 80
    End Sub
End Class
