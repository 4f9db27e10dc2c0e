''' <summary>Form2's tree and group filter, behind its expiry date: the tests call them directly.</summary>
Public Class Form2Tests
    <Fact>
    Public Sub TreeShowsEachMachineGroupWithItsToolpathGroups()
        OpenSample()
        Using form As New Form2
            Invoke(form, "TreeviewInit")
            Dim roots = form.TreeView1.Nodes
            Assert.Equal({"Machine Group-1", "Machine Group-2"}, roots.Cast(Of TreeNode)().Select(Function(n) n.Text))
            Assert.Equal("Toolpath Group-1a", roots(0).Nodes.Cast(Of TreeNode)().Single().Nodes.Cast(Of TreeNode)().Single().Text)
            ' Both machine groups hold a group named Toolpath Group-1.
            Assert.Equal("Toolpath Group-1", roots(1).Nodes.Cast(Of TreeNode)().Single().Text)
            Assert.Same(form.ImageList1, form.TreeView1.ImageList)
            ' A group that is neither a machine group nor inside one is left out, and the groups after it are shown.
            OpenPart("<part><group ID=""3"" Name=""Loose"" Machine=""False"" /><group ID=""1"" Name=""M""><group ID=""2"" Name=""T"" /></group></part>")
            Invoke(form, "TreeviewInit")
            Assert.Equal("T", roots.Cast(Of TreeNode)().Single().Nodes.Cast(Of TreeNode)().Single().Text)
        End Using
    End Sub

    <Fact>
    Public Sub DoubleClickOnAGroupListsItsOperations()
        OpenSample()
        Using form As New Form2
            form.Show()
            Invoke(form, "TreeviewInit")
            Invoke(form, "DatagridInit", -1)
            Assert.Equal(5, form.DataGridView1.Rows.Count)
            DoubleClickNode(form.TreeView1, form.TreeView1.Nodes(1).Nodes(0))
            Assert.Equal({"21", "22"}, Cells(form.DataGridView1).Select(Function(r) r(17)))
            DoubleClickNode(form.TreeView1, form.TreeView1.Nodes(0))
            Assert.Equal(5, form.DataGridView1.Rows.Count)
        End Using
    End Sub
End Class
