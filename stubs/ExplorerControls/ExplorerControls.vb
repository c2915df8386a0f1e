' Stand-in for the shell-browsing controls library (ExpTree, Browser and their items), which can't be had here.
' ExpTree shows the folder tree on this machine's file system; Browser lists a folder's files that match Filter.
Namespace ExplorerControls

    ''' <summary>A file or folder on disk.</summary>
    Public Class CShItem
        Public ReadOnly Property Path As String

        Public Sub New(ByVal Path As String)
            Me.Path = Path
        End Sub

        ''' <summary>False for files. Hidden folders don't count, as the tree doesn't show them.</summary>
        Public ReadOnly Property HasSubFolders As Boolean
            Get
                Return Directory.Exists(Path) AndAlso SubFolders().Length > 0
            End Get
        End Property

        Friend Function SubFolders() As String()
            Return Array.FindAll(Directory.GetDirectories(Path), Function(F) (File.GetAttributes(F) And FileAttributes.Hidden) = 0)
        End Function
    End Class

    ''' <summary>Folder tree rooted at StartUpDirectory. Subfolders are read when a node is expanded.</summary>
    Public Class ExpTree
        Inherits TreeView

        Public Enum StartDir
            Desktop = Environment.SpecialFolder.Desktop
            MyDocuments = Environment.SpecialFolder.MyDocuments
        End Enum

        Private _StartUpDirectory As StartDir

        Public Event ExpTreeNodeSelected(ByVal SelPath As String, ByVal Item As CShItem)

        Public Property AllowFolderRename As Boolean

        Public Sub New()
            Sorted = True
        End Sub

        Public Property StartUpDirectory As StartDir
            Get
                Return _StartUpDirectory
            End Get
            Set(ByVal value As StartDir)
                _StartUpDirectory = value
                Nodes.Clear()
                Nodes.Add(NewNode(FolderOf(value)))
            End Set
        End Property

        ''' <summary>The folder a StartDir names here, or the home folder when that folder doesn't exist.</summary>
        Friend Shared Function FolderOf(ByVal Dir As StartDir) As String
            Dim Folder As String = Environment.GetFolderPath(Dir)
            If Directory.Exists(Folder) Then Return Folder
            Return Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)
        End Function

        ' A node with subfolders gets one empty child, so it shows as expandable until it is read.
        Private Function NewNode(ByVal Folder As String) As TreeNode
            Dim Node As New TreeNode(New DirectoryInfo(Folder).Name)
            Node.Tag = New CShItem(Folder)
            If Node.Tag.HasSubFolders Then Node.Nodes.Add("")
            Return Node
        End Function

        Protected Overrides Sub OnBeforeExpand(ByVal e As TreeViewCancelEventArgs)
            If e.Node.Nodes.Count = 1 AndAlso e.Node.Nodes(0).Tag Is Nothing Then
                e.Node.Nodes.Clear()
                For Each Folder As String In DirectCast(e.Node.Tag, CShItem).SubFolders()
                    e.Node.Nodes.Add(NewNode(Folder))
                Next
            End If
            MyBase.OnBeforeExpand(e)
        End Sub

        Protected Overrides Sub OnAfterSelect(ByVal e As TreeViewEventArgs)
            MyBase.OnAfterSelect(e)
            Dim Item As CShItem = e.Node.Tag
            RaiseEvent ExpTreeNodeSelected(Item.Path, Item)
        End Sub
    End Class

    Public Enum ExpListView
        LargeIcon = View.LargeIcon
        Details = View.Details
        SmallIcon = View.SmallIcon
        List = View.List
        Tile = View.Tile
    End Enum

    ''' <summary>What a column shows for a file. Custom columns stay blank for the caller to fill.</summary>
    Public Enum ExpListColumnType
        Custom
        Name
        Type
        Size
        DateModified
        DateCreated
        Path
    End Enum

    ''' <summary>A list column. A column that is not Visible keeps its place but has no width.</summary>
    Public Class ExpListColumn
        Inherits ColumnHeader

        Private _Width As Integer = 60
        Private _Visible As Boolean = True

        Public Event ColumnAdded(ByVal sender As Object, ByVal e As EventArgs)

        Public Property ColumnType As ExpListColumnType

        Public Property Visible As Boolean
            Get
                Return _Visible
            End Get
            Set(ByVal value As Boolean)
                _Visible = value
                MyBase.Width = If(value, _Width, 0)
            End Set
        End Property

        Public Shadows Property Width As Integer
            Get
                Return _Width
            End Get
            Set(ByVal value As Integer)
                _Width = value
                MyBase.Width = If(_Visible, value, 0)
            End Set
        End Property

        Friend Sub OnColumnAdded()
            RaiseEvent ColumnAdded(Me, EventArgs.Empty)
        End Sub

        Friend Function TextFor(ByVal Info As FileInfo) As String
            Select Case ColumnType
                Case ExpListColumnType.Name : Return Info.Name
                Case ExpListColumnType.Type : Return Info.Extension.TrimStart("."c).ToUpper() & " File"
                Case ExpListColumnType.Size : Return Math.Ceiling(Info.Length / 1024) & " KB"
                Case ExpListColumnType.DateModified : Return Info.LastWriteTime.ToString("g")
                Case ExpListColumnType.DateCreated : Return Info.CreationTime.ToString("g")
                Case ExpListColumnType.Path : Return Info.FullName
            End Select
            Return ""
        End Function
    End Class

    ''' <summary>Browser's columns, in the order of each item's SubItems.</summary>
    Public Class ExpListColumnCollection
        Inherits List(Of ExpListColumn)

        Private _List As ListView

        Friend Sub New(ByVal List As ListView)
            _List = List
        End Sub

        Public Shadows Sub AddRange(ByVal Columns() As ExpListColumn)
            For Each Column As ExpListColumn In Columns
                Add(Column)
                _List.Columns.Add(Column)
                Column.OnColumnAdded()
            Next
        End Sub
    End Class

    ''' <summary>A listed file: its name, then one SubItem for each further column.</summary>
    Public Class ExpListItem
        Inherits ListViewItem

        Public ReadOnly Property CShItem As CShItem

        Friend Sub New(ByVal Item As CShItem, ByVal Columns As ExpListColumnCollection)
            CShItem = Item
            Dim Info As New FileInfo(Item.Path)
            Text = Info.Name
            For i As Integer = 1 To Columns.Count - 1
                SubItems.Add(Columns(i).TextFor(Info))
            Next
        End Sub
    End Class

    Public Class ExpComboItem
        Public Property CShItem As CShItem
        Public Property Text As String

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    Public Class ExpListGroupEventArgs
        Inherits EventArgs

        Public ReadOnly Property Column As ExpListColumn

        Public Sub New(ByVal Column As ExpListColumn)
            Me.Column = Column
        End Sub
    End Class

    Public Class ExpListItemsAddedEventArgs
        Inherits EventArgs
    End Class

    Public Class ExpList
        Inherits ListView
    End Class

    ''' <summary>
    ''' A folder combo over a file list. BuildCombo puts a folder (and its parents) in the combo; picking
    ''' one lists its files that match Filter. Clicking a column header (Details view) raises Group.
    ''' </summary>
    Public Class Browser
        Inherits UserControl

        Private WithEvents Combo As New ComboBox
        Private WithEvents List As New ExpList
        Private _GroupColumn As ExpListColumn

        Public Event Group(ByVal sender As Object, ByVal e As ExpListGroupEventArgs)
        Public Event ItemsAdded(ByVal sender As Object, ByVal e As ExpListItemsAddedEventArgs)

        Public ReadOnly Property Columns As ExpListColumnCollection
        Public Property DisplayPath As Boolean
        ''' <summary>Extensions without the dot; Nothing lists every file.</summary>
        Public Property Filter As String()
        Public Property RootDirectory As ExpTree.StartDir
        Public Property StartUpDirectory As ExpTree.StartDir

        Public Sub New()
            Combo.Dock = DockStyle.Top
            Combo.DropDownStyle = ComboBoxStyle.DropDownList
            List.Dock = DockStyle.Fill
            List.HideSelection = False
            List.Sorting = SortOrder.Ascending
            Controls.Add(List)
            Controls.Add(Combo)
            Columns = New ExpListColumnCollection(List)
        End Sub

        Public ReadOnly Property ExpListItems As ListView.ListViewItemCollection
            Get
                Return List.Items
            End Get
        End Property

        Public ReadOnly Property SelectedListItems As ListView.SelectedListViewItemCollection
            Get
                Return List.SelectedItems
            End Get
        End Property

        Public ReadOnly Property ExpListGroups As ListViewGroupCollection
            Get
                Return List.Groups
            End Get
        End Property

        Public Property View As ExpListView
            Get
                Return List.View
            End Get
            Set(ByVal value As ExpListView)
                List.View = value
            End Set
        End Property

        Public Property TileSize As Size
            Get
                Return List.TileSize
            End Get
            Set(ByVal value As Size)
                List.TileSize = value
            End Set
        End Property

        ''' <summary>Out of range (as before BuildCombo) leaves the selection alone.</summary>
        Public Property SelectedComboIndex As Integer
            Get
                Return Combo.SelectedIndex
            End Get
            Set(ByVal value As Integer)
                If value < Combo.Items.Count Then Combo.SelectedIndex = value
            End Set
        End Property

        Public Property SelectedComboItem As ExpComboItem
            Get
                Return Combo.SelectedItem
            End Get
            Set(ByVal value As ExpComboItem)
                Combo.SelectedItem = value
            End Set
        End Property

        ''' <summary>Puts Item's folder first in the combo, then, with WithParents, each folder above it.</summary>
        Public Sub BuildCombo(ByVal Item As CShItem, ByVal WithParents As Boolean)
            Combo.Items.Clear()
            Dim Folder As New DirectoryInfo(Item.Path)
            Do
                Combo.Items.Add(New ExpComboItem With {.CShItem = New CShItem(Folder.FullName), .Text = If(DisplayPath, Folder.FullName, Folder.Name)})
                Folder = Folder.Parent
            Loop While WithParents AndAlso Folder IsNot Nothing
        End Sub

        ' Until a folder is picked, the list shows StartUpDirectory.
        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            MyBase.OnLoad(e)
            If Combo.Items.Count = 0 Then
                BuildCombo(New CShItem(ExpTree.FolderOf(StartUpDirectory)), True)
                SelectedComboIndex = 0
            End If
        End Sub

        Private Sub Combo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Combo.SelectedIndexChanged
            If Combo.SelectedIndex > -1 Then ListFolder(SelectedComboItem.CShItem)
        End Sub

        ' The grouping column stays chosen, so each new listing is grouped again.
        Private Sub ListFolder(ByVal Folder As CShItem)
            List.BeginUpdate()
            List.Items.Clear()
            List.Groups.Clear()
            For Each FileName As String In Directory.GetFiles(Folder.Path)
                If Filter Is Nothing OrElse Array.IndexOf(Filter, Path.GetExtension(FileName).TrimStart("."c).ToLower()) > -1 Then
                    List.Items.Add(New ExpListItem(New CShItem(FileName), Columns))
                End If
            Next
            List.EndUpdate()
            RaiseEvent ItemsAdded(Me, New ExpListItemsAddedEventArgs)
            If _GroupColumn IsNot Nothing Then RaiseEvent Group(Me, New ExpListGroupEventArgs(_GroupColumn))
        End Sub

        Private Sub List_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs) Handles List.ColumnClick
            _GroupColumn = Columns(e.Column)
            For Each LI As ListViewItem In List.Items
                LI.Group = Nothing
            Next
            List.Groups.Clear()
            RaiseEvent Group(Me, New ExpListGroupEventArgs(_GroupColumn))
        End Sub
    End Class

End Namespace
