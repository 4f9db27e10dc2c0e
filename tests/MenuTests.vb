''' <summary>The right-click menu: export to Excel's stand-in, which writes Book1.txt, and About.</summary>
Public Class MenuTests
    Private Shared Function Export(ByVal item As ToolStripMenuItem) As String()
        IO.File.Delete("Book1.txt")
        item.PerformClick()
        Return IO.File.ReadAllLines("Book1.txt")
    End Function

    <Fact>
    Public Sub Form1_ExportWritesTheHeadersAndEveryRow()
        OpenSample()
        Answer(Sub() Call New OpView20.Main().Run(0),
               Sub(form)
                   Dim form1 = DirectCast(form, Form1)
                   Dim lines = Export(form1.导出ExcelToolStripMenuItem)
                   Assert.StartsWith("序号" & vbTab & "程序名称" & vbTab & "刀具", lines(0))
                   ' Each later line must equal a grid row as Convert.ToString shows its cells,
                   ' joined by tabs.
                   Assert.Equal(Cells(form1.DataGridView1).Select(Function(r) String.Join(vbTab, r)), lines.Skip(1))
                   form.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub Form1_ExportSkipsAHiddenColumnAndMovesTheLaterOnesLeft()
        OpenSample()
        Answer(Sub() Call New OpView20.Main().Run(0),
               Sub(form)
                   Dim form1 = DirectCast(form, Form1)
                   ' Column 2 is 刀具; once hidden, its header and cells are expected gone, leaving
                   ' 17 of the 18 fields, with the diameter 50 next to the name.
                   form1.DataGridView1.Columns(2).Visible = False
                   Dim lines = Export(form1.导出ExcelToolStripMenuItem)
                   Assert.StartsWith("序号" & vbTab & "程序名称" & vbTab & "直径" & vbTab, lines(0))
                   Assert.Equal(17, lines(1).Split(vbTab).Length)
                   Assert.StartsWith("1" & vbTab & "Face" & vbTab & "50" & vbTab, lines(1))
                   form.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub Form2_ExportWritesTheHeadersAndEveryRow()
        OpenSample()
        Using form As New Form2
            form.Show()
            Invoke(form, "DatagridInit", -1)
            Dim lines = Export(form.导出ExcelToolStripMenuItem)
            Assert.StartsWith("序号" & vbTab & "程序名称", lines(0))
            Assert.Equal(Cells(form.DataGridView1).Select(Function(r) String.Join(vbTab, r)), lines.Skip(1))
            ' A header line and the five operations that DatagridInit(-1) lists.
            Assert.Equal(6, lines.Length)
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsTheProductName()
        OpenSample()
        Answer(Sub() Call New OpView20.Main().Run(0),
               Sub(form) DirectCast(form, Form1).关于ToolStripMenuItem.PerformClick(),
               Sub(about)
                   ' AboutBox reads the name from the plug-in assembly's version info; the accept
                   ' button closes it, and the last step closes Form1 once it is on top again.
                   Assert.Equal("OpView", DirectCast(about, AboutBox).LabelProductName.Text)
                   about.AcceptButton.PerformClick()
               End Sub,
               Sub(form) form.Close())
    End Sub
End Class
