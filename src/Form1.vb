' Lists the current Mastercam toolpath operations in a grid. Double-clicking a row opens that
' operation's edit dialog. A right-click menu exports the visible grid to a new Excel workbook. On
' load the operations are fetched once and bound as the DataTable built by
' OperationGridHelper.ToDataTable, and after an edit the same helper refills that table in place.
' Double-click editing reads the operation id from the column at index 17, so the grid must have
' at least 18 columns.
Imports Mastercam.Database
Imports Mastercam.IO
Imports Mastercam.IO.Types
Imports Mastercam.Operations
Imports Mastercam.Support

Public Class Form1

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim fname = System.IO.Path.GetFileName(FileManager.CurrentFileName)
        Dim path = OperationGridHelper.GetFileDirectory()
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        Me.Text += " " + fname + " - " + path

        Dim ops() As Operation
        ' If fetching throws or finds no operations, an error dialog is shown and DialogResult is
        ' set to Cancel before the grid is bound.
        Try
            ops = SearchManager.GetOperations(True)
            If ops Is Nothing OrElse ops.Length = 0 Then
                DialogManager.Error("警告", "没有发现tool path可编辑.")
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                Exit Sub
            End If
        Catch ex As Exception
            DialogManager.Error("警告", "没有发现tool path.")
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Exit Sub
        End Try


        DataGridView1.DataSource = Nothing
        With DataGridView1
            .DataSource = OperationGridHelper.ToDataTable(ops)
            .AllowUserToResizeColumns = True
            .AllowUserToResizeRows = False
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            .Dock = DockStyle.Fill

            Dim s = .RowHeadersDefaultCellStyle
            s.Font = New System.Drawing.Font("微软雅黑", 9.0F)
            s.Alignment = DataGridViewContentAlignment.MiddleCenter
            Dim c As Integer = .ColumnCount
            ' Column 0 and every column from index 5 on are centred, but only when there are more
            ' than five columns, so columns 1 to 4 keep the default alignment.
            If c > 5 Then
                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                For i As Integer = 5 To .ColumnCount - 1
                    .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                Next
            End If

            ' At least 17 columns are needed so that indices 11 to 15 exist, and column 14 gets no
            ' tooltip.
            If c >= 17 Then
                .Columns(11).ToolTipText = "投影路径"
                .Columns(12).ToolTipText = "投影路径"
                .Columns(13).ToolTipText = "投影路径"
                .Columns(15).ToolTipText = "投影路径"
            End If

        End With

    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        Dim ops() As Operation = SearchManager.GetOperations(True)
        ' Val yields 0 for an empty or non-numeric cell, so such rows stop at the id check without
        ' opening a dialog.
        Dim id As Integer = CInt(Val(DataGridView1.CurrentRow.Cells(17).Value))
        If id <= 0 Then Exit Sub
        ' The form stays hidden while the edit dialog is open and is shown again whether or not
        ' the edit is kept.
        Me.Hide()
        Dim mops As Operation = SearchManager.GetOperation(id)
        Dim bres As Integer = DialogManager.EditOperation(mops)

        ' Regeneration runs when the dialog returns OK or when the operation, fetched again by id,
        ' reports itself dirty.
        If bres = DialogReturnType.OK OrElse SearchManager.GetOperation(id).Dirty Then

            mops.Regenerate()
            ' This selects the operation list taken before the dialog opened.
            OperationsManager.SelectOperations(ops)
            ' Any cell edit ends first; the rows are then reloaded into the bound table, so the columns
            ' keep their alignment and tooltips.
            DataGridView1.EndEdit()
            Dim table As DataTable = DataGridView1.DataSource
            table.Clear()
            table.Merge(OperationGridHelper.ToDataTable(SearchManager.GetOperations(True)))
        End If
        Me.Show()
        ' The double-clicked cell is reselected by row and column position in the reloaded rows.
        DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
    End Sub

    Private Sub DataGridView1_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseDown
        If e.Button = Windows.Forms.MouseButtons.Right AndAlso e.RowIndex >= 0 Then
            ' A right-click on an already selected row keeps a multi-row selection, and otherwise
            ' the selection becomes just that row.
            If Not DataGridView1.Rows(e.RowIndex).Selected Then
                DataGridView1.ClearSelection()
                DataGridView1.Rows(e.RowIndex).Selected = True

            End If
            ' The current cell moves only when exactly one row is selected, and the menu opens at
            ' the mouse's screen position.
            If DataGridView1.SelectedRows.Count = 1 Then DataGridView1.CurrentCell = DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex)
            ContextMenuStrip1.Show(MousePosition.X, MousePosition.Y)
        End If
    End Sub

    Private Sub 导出ExcelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 导出ExcelToolStripMenuItem.Click
        If DataGridView1.Rows.Count = 0 Then
            Exit Sub
        End If

        Dim excelApp As New Microsoft.Office.Interop.Excel.Application()
        excelApp.Application.Workbooks.Add(True)
        excelApp.Visible = True
        ' colHide counts the hidden or unbound columns skipped so far and shifts each later column
        ' left. With grid column 2 skipped, grid column 3 goes to Excel column 3 rather than 4, so
        ' there are no gaps.
        Dim colHide As Integer = 0
        '写入字段
        For i As Integer = 0 To DataGridView1.ColumnCount - 1
            If (Not DataGridView1.Columns(i).Visible) OrElse DataGridView1.Columns(i).DataPropertyName = "" Then
                colHide += 1
            Else
                excelApp.Cells(1, i + 1 - colHide) = DataGridView1.Columns(i).HeaderText
            End If
        Next
        '下面的行列加1 是因为第一行是列标题
        '写入数值
        For r As Integer = 0 To DataGridView1.RowCount - 1
            ' The count is reset for each row so data cells use the same column mapping as the
            ' header row.
            colHide = 0
            For i As Integer = 0 To DataGridView1.ColumnCount - 1
                If (Not DataGridView1.Columns(i).Visible) OrElse DataGridView1.Columns(i).DataPropertyName = "" Then
                    colHide += 1
                Else
                    excelApp.Cells(r + 2, i + 1 - colHide) = DataGridView1(i, r).Value.ToString
                End If
            Next
        Next
    End Sub

    Private Sub 关于ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 关于ToolStripMenuItem.Click

        Dim ab As New AboutBox
        ab.ShowDialog()
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub
End Class
