''' <summary>The host's entries, called as the host calls them.</summary>
Public Class StartTests
    <Fact>
    Public Sub Run_OpensForm1WithTheSelectedOperations()
        OpenSample()
        Answer(Sub() Call New OpView20.Main().Run(0),
               Sub(form)
                   Dim grid = Assert.IsType(Of Form1)(form).DataGridView1
                   ' The title joins the part's file name and its folder; row 0 is the Face
                   ' operation in column order, ID 11 last.
                   Assert.Equal("可见tool path Part1.xml - " & IO.Path.GetDirectoryName(Mastercam.IO.FileManager.CurrentFileName), form.Text)
                   Assert.Equal({"1", "Face", "Face Mill", "50", "Milling-Face", "Milling-Control", "2500", "800", "High", "Flood",
                                 "No Compensation", "True", "True", "True", "Zigzag", "False", "Speed", "11"}, Cells(grid)(0))
                   ' Only the selected operations are listed, 22 from the second machine group
                   ' among them.
                   Assert.Equal({"11", "12", "13", "22"}, Cells(grid).Select(Function(r) r(17)))
                   ' Escape must close the form: Answer has no step left for it and fails after
                   ' ten seconds.
                   Press(form, Keys.Escape)
               End Sub)
    End Sub

    <Fact>
    Public Sub Run_WarnsAndOpensNoFormWhenThePartHasNoOperation()
        ' With no operation in the part, a message box is expected in place of Form1.
        OpenPart("<part><group ID=""1"" Name=""Machine Group-1"" /></part>")
        Answer(Sub() Call New OpView20.Main().Run(0),
               Sub(box)
                   Assert.IsNotType(Of Form1)(box)
                   Assert.Equal("Vanilla Software Machining", box.Text)
                   box.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub Run_ShowsTheErrorWhenNoOperationIsSelected()
        ' The operation has no Selected attribute, so it stays unselected and a warning is
        ' expected.
        OpenPart("<part><group ID=""1"" Name=""Machine Group-1""><operation ID=""5"" Name=""Face"" /></group></part>")
        Answer(Sub() Call New OpView20.Main().Run(0),
               Sub(box)
                   Assert.Equal("警告", box.Text)
                   box.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub OPviewGroup_OpensForm2EmptyOnceItsDateHasPassed()
        OpenSample()
        Answer(Sub() Call New OpView20.Main().OPviewGroup(0),
               Sub(form)
                   Dim form2 = Assert.IsType(Of Form2)(form)
                   Assert.Equal(0, form2.TreeView1.Nodes.Count)
                   Assert.Equal(0, form2.DataGridView1.Rows.Count)
                   ' Export writes nothing from an empty grid.
                   IO.File.Delete("Book1.txt")
                   form2.导出ExcelToolStripMenuItem.PerformClick()
                   Assert.False(IO.File.Exists("Book1.txt"))
                   ' Enter must close Form2, or the ten-second limit fails the test.
                   Press(form, Keys.Enter)
               End Sub)
    End Sub
End Class
