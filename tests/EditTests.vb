Imports Mastercam.Support

''' <summary>A double-click on a row edits its operation in the host's editor, which the tests answer.</summary>
Public Class EditTests
    ''' <summary>
    ''' The editor names each text box after its field inside a TableLayoutPanel, hence the
    ''' recursive find; OK writes the new name back and marks the operation dirty.
    ''' </summary>
    Private Shared Sub Rename(ByVal editor As Form, ByVal name As String)
        editor.Controls.Find("Name", True).Single().Text = name
        editor.AcceptButton.PerformClick()
    End Sub

    <Fact>
    Public Sub Form1_RenamedOperationIsRegeneratedAndShown()
        OpenSample()
        ' Row 1, column 1 is the name of operation 12, the second selected one; the last step runs
        ' when Form1 is on top again and expects Dirty cleared.
        Answer(Sub() Call New OpView20.Main().Run(0),
               Sub(form) DoubleClickCell(DirectCast(form, Form1).DataGridView1, 1, 1),
               Sub(editor) Rename(editor, "Contour-2"),
               Sub(form)
                   Assert.Equal("Contour-2", Cells(DirectCast(form, Form1).DataGridView1)(1)(1))
                   Assert.False(SearchManager.GetOperation(12).Dirty)
                   form.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub Form2_RenamedOperationIsShown()
        OpenSample()
        Using form As New Form2
            form.Show()
            Invoke(form, "DatagridInit", -1)
            ' The modeless form is already shown, so only the editor is answered; row 3 of the
            ' five operations is Pocket.
            Answer(Sub() DoubleClickCell(form.DataGridView1, 3, 1), Sub(editor) Rename(editor, "Pocket-2"))
            Assert.Equal("Pocket-2", Cells(form.DataGridView1)(3)(1))
            Assert.True(form.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub CancelOnADirtyOperationRegeneratesItAllTheSame()
        OpenSample()
        SearchManager.GetOperation(12).Dirty = True
        Answer(Sub() Call New OpView20.Main().Run(0),
               Sub(form) DoubleClickCell(DirectCast(form, Form1).DataGridView1, 1, 1),
               Sub(editor) editor.CancelButton.PerformClick(),
               Sub(form) form.Close())
        ' Cancel changes nothing, yet the earlier mark is expected gone.
        Assert.False(SearchManager.GetOperation(12).Dirty)
    End Sub
End Class
