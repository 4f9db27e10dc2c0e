' Shows the current file's machine and toolpath groups as a tree and their operations as a grid,
' and lets the user edit an operation or export the grid to Excel. Loading builds the tree first
' and then fills the grid with every operation. Double-clicking a group node reloads the grid with
' that group's operations, or with all of them for a machine group. The chosen group is kept in
' iShownGroupNum, so that after an operation is edited the grid reloads the same set.
Imports Mastercam.Database
Imports Mastercam.Support
Imports Mastercam.IO
Imports Mastercam.IO.Types
Imports Mastercam.Operations
Imports Excel = Microsoft.Office.Interop.Excel

Public Class Form2
    ' The group whose operations the grid shows, as DatagridInit takes it.
    Private iShownGroupNum As Integer = -1

    ''' <summary>
    ''' The title gets the file name, without its folder, and the version string. The tree is built
    ''' before the grid is filled.
    ''' </summary>
    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' After a fixed calendar day the handler returns at once, so the tree and grid stay empty.
        If Today > CDate("2018-09-10") Then Exit Sub
        Dim ProjectName As String = System.IO.Path.GetFileName(Mastercam.IO.FileManager.CurrentFileName)
        Dim MCversionStr As String = OperationGridHelper.GetMcVersion()
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        Me.Text = Me.Text + "      " + ProjectName + "    " + MCversionStr
        TreeviewInit()
        DatagridInit(-1)
    End Sub

    '判断这个文件中是否存在组
    Private Sub TreeviewInit()
        TreeView1.Nodes.Clear()
        OperationsManager.ClearBufferedOps()
        Dim a_Groups() As Mastercam.Support.Group = SearchManager.GetGroups()
        ' Columns are: 0 sequence number (1-based), 1 ID, 2 name, 3 parent ID, 4 kind tag.
        ' Groups that are neither machine groups nor have a parent leave their row as Nothing.
        Dim a_TreeTuple(a_Groups.Length - 1, 4) As String
        Dim a_TreeData(,) As String
        Dim i As Integer = 0, iGroupnum As Integer
        For i = 0 To a_Groups.Length - 1
            With (a_Groups(i))
                If .IsMachineGroup() Then
                    ' The stored number is i + 1. The double-click handler subtracts 1 to index
                    ' GetGroups again: for the third group, i = 2, the node key is "3", and it
                    ' reads GetGroups()(2). This relies on GetGroups returning the groups in the
                    ' same order both times.
                    a_TreeTuple(i, 0) = i + 1             '组序列号
                    a_TreeTuple(i, 1) = .ID               '组编号
                    a_TreeTuple(i, 2) = .Name             '组名字
                    a_TreeTuple(i, 4) = "G3"
                ElseIf Not .GetParentGroup Is Nothing Then
                    a_TreeTuple(i, 0) = i + 1             '组序列号
                    a_TreeTuple(i, 1) = .ID               '组编号
                    a_TreeTuple(i, 2) = .Name             '组名字
                    a_TreeTuple(i, 3) = .GetParentGroup.ID   '父组
                    a_TreeTuple(i, 4) = "G5"
                End If
            End With
        Next
        ' Counts the filled rows, and copies them in order below, leaving the unfilled ones out.
        For i = 0 To a_Groups.Length - 1      '求组数，将空的去处
            If a_TreeTuple(i, 0) IsNot Nothing Then
                iGroupnum += 1
            End If
        Next
        ' If no group was kept, this gives a zero-row array, and the loops below do nothing.
        ReDim a_TreeData(iGroupnum - 1, 4)
        ' The count is reused here as the write index into the packed array.
        iGroupnum = 0
        For i = 0 To a_Groups.Length - 1
            If a_TreeTuple(i, 0) Is Nothing Then Continue For
            a_TreeData(iGroupnum, 0) = a_TreeTuple(i, 0)
            a_TreeData(iGroupnum, 1) = a_TreeTuple(i, 1)
            a_TreeData(iGroupnum, 2) = a_TreeTuple(i, 2)
            a_TreeData(iGroupnum, 3) = a_TreeTuple(i, 3)
            a_TreeData(iGroupnum, 4) = a_TreeTuple(i, 4)
            iGroupnum += 1
        Next
        Erase a_Groups
        Erase a_TreeTuple
        Dim iNodeCount As Integer = a_TreeData.GetLength(0)
        Dim dictGetNodeIndex As New Hashtable() '定义字典，初始化存放所有节点
        Dim a_Nodes(iNodeCount - 1) As TreeNode
        Dim sGroupName As String = String.Empty
        Dim sParentID As String = String.Empty
        For i = 0 To iNodeCount - 1
            sGroupName = a_TreeData(i, 2)           '以循环号为字典索引存放TreeNode
            If a_TreeData(i, 3) Is Nothing Then
                ' The key is the 1-based sequence number and the text is the group name. Image 0
                ' marks top-level nodes and image 1 marks children.
                a_Nodes(i) = TreeView1.Nodes.Add(a_TreeData(i, 0), a_TreeData(i, 2), 0) '对于第一层不需要找父组就可以加进去
                ' The dictionary is keyed by group ID, so groups that share a name stay apart.
                dictGetNodeIndex.Add(a_TreeData(i, 1), i)  '以组编号为键值，方便查找组节点
            Else
                sParentID = a_TreeData(i, 3)
                ' A child is attached only if its parent ID was added earlier in the array. A
                ' parent that comes later, or is missing, leads to the message instead.
                If dictGetNodeIndex.ContainsKey(sParentID) Then
                    ' The dictionary gives back the parent's row in a_TreeData. For example, a
                    ' parent stored at row 0 makes this child be added under a_Nodes(0).
                    a_Nodes(i) = a_Nodes(dictGetNodeIndex.Item(sParentID)).Nodes.Add(a_TreeData(i, 0), a_TreeData(i, 2), 1) '对于第二层需要先工里面找到添加到父组中，不是自己真实的TreeView1.Nodes.Add()
                    dictGetNodeIndex.Add(a_TreeData(i, 1), i) '添加到字典里面，方便后面的查找                
                Else
                    ' When this happens, a_Nodes(i) stays Nothing and this group's ID is never
                    ' added to the dictionary. Any group under it therefore fails the same way.
                    MsgBox("程序检测到你已经删除了一个组：" & sGroupName, MsgBoxStyle.Exclamation, "错误！")
                End If
            End If
        Next
        TreeView1.ExpandAll()                   '全部弹出
    End Sub

    '初始化的时候是所有操作，选择一个组的时候是所选组的操作
    Private Sub DatagridInit(ByVal iGroupNum As Integer)
        Dim a_Operations() As Mastercam.Database.Operation
        iShownGroupNum = iGroupNum
        ' Zero or below means all operations. Only this branch is guarded. On failure, the dialog
        ' result is set to Cancel and the grid is left untouched.
        If iGroupNum <= 0 Then
            Try
                a_Operations = SearchManager.GetOperations
            Catch ex As Exception
                MsgBox("程序检测到你已经删除了一个组", MsgBoxStyle.Exclamation, "错误！")
                DialogResult = DialogResult.Cancel
                Exit Sub
            End Try
        Else
            a_Operations = SearchManager.GetOperations(iGroupNum)
            DataGridView1.Rows.Clear()
            DataGridView1.Refresh()
        End If
        ' Callers clear the DataSource first, so an empty group leaves the grid empty rather than
        ' showing the previous list.
        If a_Operations Is Nothing OrElse a_Operations.Length = 0 Then
            Exit Sub
        End If
        With DataGridView1
            ' The column order comes from ToDataTable, and the alignment and tooltip indexes below
            ' depend on it.
            .DataSource = OperationGridHelper.ToDataTable(a_Operations)
            .AllowUserToResizeColumns = True                            '用户是否能改变列宽，是: True
            .AllowUserToResizeRows = False                               '用户是否能改变行高，否: False
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            .Dock = DockStyle.Fill
            With .RowHeadersDefaultCellStyle                            '行头样式，目的是使列头居中。
                .Font = New Font("雅黑", 9.0!)
                .Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            Dim iColCount As Integer = .ColumnCount
            ' Column 0 and columns 5 onward are centred. Columns 1 to 4 keep the default
            ' alignment.
            If iColCount > 5 Then
                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                For i As Integer = 5 To .ColumnCount - 1
                    .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                Next
            End If
            ' These tooltip indexes follow the column order of ToDataTable.
            If iColCount >= 17 Then
                .Columns(11).ToolTipText = "NC文件是否已存在"
                .Columns(12).ToolTipText = "刀路是否在Z0附近"
                .Columns(13).ToolTipText = "刀路是否正前方"
                .Columns(15).ToolTipText = "非工件范围"
            End If
        End With
    End Sub

    '代码for事件的节点处理
    Private Sub TreeView1_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseDoubleClick
        Dim iGroupNum As Integer
        ' The node's key is its group's sequence number in GetGroups, so groups that share a name
        ' stay apart.
        Dim oGroup As Mastercam.Support.Group = SearchManager.GetGroups()(CInt(TreeView1.SelectedNode.Name) - 1)
        ' A machine group is passed on as -1, which makes DatagridInit load every operation.
        If oGroup.IsMachineGroup Then
            iGroupNum = -1
        Else
            iGroupNum = oGroup.ID
        End If
        DataGridView1.DataSource = Nothing
        DatagridInit(iGroupNum)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    '双击DataGridView中的某一行 进入编辑程序（坏处：对于一个有多个操作的组，同样的程序，需要编辑多次。）
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        Dim iOpID As Integer
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then
            Exit Sub
        End If
        ' Column 17 holds the operation ID in the ToDataTable order. Val turns text that does not
        ' start with a number into 0, so such rows are skipped by the check below.
        iOpID = CInt(Val(DataGridView1.CurrentRow.Cells(17).Value))
        If iOpID > 0 Then
            ' The form stays hidden while the edit dialog is open. It is shown again afterwards,
            ' whether or not the edit was accepted.
            Me.Hide()
            Dim operation As Mastercam.Database.Operation = SearchManager.GetOperation(iOpID)
            ' Regenerates when the dialog returns OK or when the operation was marked dirty anyway.
            If DialogManager.EditOperation(operation) = DialogReturnType.OK OrElse SearchManager.GetOperation(iOpID).Dirty Then
                operation.Regenerate()                                                           ' 运行程序
                Mastercam.Operations.OperationsManager.SelectAllOperations()                     '选择所有的程序，刷新了所有的程序，这个过程基本上是不可见的。
                Me.DataGridView1.DataSource = Nothing
                ' Reloads the operations that were shown, with the grid's alignment and tooltips.
                DatagridInit(iShownGroupNum)
            End If
            Me.Show()
            ' The same row and column indexes are selected again in the reloaded grid.
            DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True                 '对编辑后的程序选中显示
        End If
    End Sub

    '鼠标右键，选中
    Private Sub DataGridView1_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseDown
        If e.Button = MouseButtons.Right AndAlso e.RowIndex >= 0 Then
            '右键任意一个单元格即可出发此事件
            Dim rowSelected As Boolean = DataGridView1.Rows(e.RowIndex).Selected
            ' Right-clicking a row that is already part of the selection keeps a multi-row
            ' selection intact.
            If Not rowSelected Then
                DataGridView1.ClearSelection()
                DataGridView1.Rows(e.RowIndex).Selected = True
            End If
            ' The current cell is moved only when a single row is selected, so a multi-row
            ' selection is not collapsed.
            If DataGridView1.SelectedRows.Count = 1 Then
                '激发右键菜单时只选择了一行。
                DataGridView1.CurrentCell = DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex)
            End If
            ContextMenuStrip1.Show(MousePosition.X, MousePosition.Y)            '获取右键输出位置
        End If
    End Sub

    '导出表格到excel
    Private Sub 导出ExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 导出ExcelToolStripMenuItem.Click
        If DataGridView1.Rows.Count = 0 Then Return                            '空的时候不执行
        Dim app As Excel.Application = New Excel.Application() '定义Excel对象
        ' A new blank workbook is added. The Cells calls below write into its active sheet.
        app.Application.Workbooks.Add(True)
        app.Visible = True
        Dim count As Integer = 0
        With DataGridView1
            For i As Integer = 0 To .ColumnCount - 1
                ' The count shifts later columns left past skipped ones. For example, with column
                ' 1 hidden: column 0 goes to Excel column 1, column 1 raises count to 1, and
                ' column 2 goes to 2 + 1 - 1 = 2.
                If Not (.Columns(i).Visible = False OrElse .Columns(i).DataPropertyName = "") Then '如果列隐藏，count会加1，结果是跳过这个隐藏列进入下一列。判断：不隐藏且不为空列继续，为空列跳过，并且使列计数加1。
                    app.Cells(1, i + 1 - count) = .Columns(i).HeaderText '使用1行 第一列作为起点
                Else
                    count += 1
                End If
            Next
            For j As Integer = 0 To .RowCount - 1
                ''定义统计已经移除的列
                count = 0
                For i As Integer = 0 To .ColumnCount - 1 '绑定Datagridview中数据
                    If Not (.Columns(i).Visible = False OrElse .Columns(i).DataPropertyName = "") Then '如果列隐藏，count会加1，结果是跳过这个隐藏列进入下一列。判断：不隐藏且不为空列继续，为空列跳过，并且使列计数加1。
                        ' j + 2 puts data from Excel row 2 onward, below the header row.
                        app.Cells(j + 2, i + 1 - count) = .Item(i, j).Value.ToString() '以第二行，第一列起点填充，第二行开始
                    Else
                        count += 1
                    End If
                Next
            Next
        End With
    End Sub

    Private Sub 关于ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关于ToolStripMenuItem.Click
        ' The about box is shown modally, and control returns here once it is closed.
        Dim frmABOUT1 As New AboutBox
        frmABOUT1.ShowDialog()
    End Sub
End Class
