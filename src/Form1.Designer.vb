Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    Friend WithEvents bTree As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents bSave As System.Windows.Forms.Button
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents bLoad As System.Windows.Forms.Button
    Friend WithEvents tPath As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.tPath = New System.Windows.Forms.TextBox
        Me.bLoad = New System.Windows.Forms.Button
        Me.bSave = New System.Windows.Forms.Button
        Me.bTree = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.SuspendLayout()
        '
        'tPath
        '
        Me.tPath.Location = New System.Drawing.Point(8, 8)
        Me.tPath.Name = "tPath"
        Me.tPath.Size = New System.Drawing.Size(288, 20)
        Me.tPath.TabIndex = 0
        Me.tPath.Text = ".\protos.tab"
        '
        'bLoad
        '
        Me.bLoad.Location = New System.Drawing.Point(304, 8)
        Me.bLoad.Name = "bLoad"
        Me.bLoad.Size = New System.Drawing.Size(48, 20)
        Me.bLoad.TabIndex = 1
        Me.bLoad.Text = "Load"
        '
        'bSave
        '
        Me.bSave.Location = New System.Drawing.Point(360, 8)
        Me.bSave.Name = "bSave"
        Me.bSave.Size = New System.Drawing.Size(48, 20)
        Me.bSave.TabIndex = 3
        Me.bSave.Text = "Save"
        '
        'bTree
        '
        Me.bTree.Location = New System.Drawing.Point(520, 8)
        Me.bTree.Name = "bTree"
        Me.bTree.Size = New System.Drawing.Size(72, 20)
        Me.bTree.TabIndex = 4
        Me.bTree.Text = "Load Tree"
        Me.bTree.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(616, 8)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(48, 20)
        Me.Button3.TabIndex = 5
        Me.Button3.Text = "Load"
        Me.Button3.Visible = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(664, 8)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(48, 20)
        Me.Button4.TabIndex = 6
        Me.Button4.Text = "Load"
        Me.Button4.Visible = False
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(712, 8)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(48, 20)
        Me.Button5.TabIndex = 7
        Me.Button5.Text = "Load"
        Me.Button5.Visible = False
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader3, Me.ColumnHeader2})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.LabelEdit = True
        Me.ListView1.Location = New System.Drawing.Point(240, 40)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(523, 640)
        Me.ListView1.TabIndex = 10
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Index"
        Me.ColumnHeader1.Width = 51
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Value"
        Me.ColumnHeader3.Width = 300
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Description"
        Me.ColumnHeader2.Width = 150
        '
        'TreeView1
        '
        Me.TreeView1.ImageIndex = -1
        Me.TreeView1.Location = New System.Drawing.Point(8, 40)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.SelectedImageIndex = -1
        Me.TreeView1.Size = New System.Drawing.Size(224, 640)
        Me.TreeView1.TabIndex = 11
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(776, 686)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.TreeView1, Me.ListView1, Me.Button5, Me.Button4, Me.Button3, Me.bTree, Me.bSave, Me.bLoad, Me.tPath})
        Me.MinimumSize = New System.Drawing.Size(784, 0)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.ResumeLayout(False)

    End Sub

End Class
