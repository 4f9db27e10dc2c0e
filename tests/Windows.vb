Imports System.Reflection
Imports Mastercam.IO

''' <summary>Opens parts for the tests and answers the windows that OpView opens.</summary>
Friend Module Windows
    ''' <summary>The sample part that ships with the start, copied beside the tests.</summary>
    Friend Sub OpenSample()
        FileManager.Open(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "sample", "Part1.xml"))
    End Sub

    Friend Sub OpenPart(ByVal xml As String)
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "OpViewTest.xml")
        IO.File.WriteAllText(path, xml)
        FileManager.Open(path)
    End Sub

    ''' <summary>
    ''' Calls start, and answers each window that comes up on top while it runs with the next step.
    ''' A failed step, or a window left open for ten seconds, closes the windows and fails the test.
    ''' </summary>
    Friend Sub Answer(ByVal start As Action, ByVal ParamArray steps() As Action(Of Form))
        Dim failure As Exception = Nothing
        Dim shown As Form = Nothing
        Dim index = 0
        Dim clock = Stopwatch.StartNew()
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    Dim top = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible)
                    If top Is Nothing Then Return
                    If failure Is Nothing AndAlso clock.Elapsed.TotalSeconds > 10 Then failure = New TimeoutException(top.Text & " stayed open")
                    If failure IsNot Nothing OrElse (top IsNot shown AndAlso index = steps.Length) Then
                        top.Close()
                    ElseIf top IsNot shown Then
                        shown = top
                        Dim answer = steps(index)
                        index += 1
                        ' The step runs after the tick, so that the timer goes on in any dialog that it opens.
                        top.BeginInvoke(Sub()
                                            Try
                                                answer(top)
                                            Catch ex As Exception
                                                failure = ex
                                                top.Close()
                                            End Try
                                        End Sub)
                    End If
                End Sub
            timer.Start()
            start()
        End Using
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
        Assert.Equal(steps.Length, index)
    End Sub

    ''' <summary>Calls a method that the tests can't reach otherwise, such as an event handler.</summary>
    Friend Sub Invoke(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object)
        target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Sub

    ''' <summary>Presses a key in a form, as the user does.</summary>
    Friend Sub Press(ByVal form As Form, ByVal key As Keys)
        Invoke(form, "ProcessDialogKey", key)
    End Sub

    ''' <summary>Double-clicks a cell of a grid, as the grid tells it to its handlers.</summary>
    Friend Sub DoubleClickCell(ByVal grid As DataGridView, ByVal row As Integer, ByVal column As Integer)
        grid.CurrentCell = grid.Rows(row).Cells(column)
        Invoke(grid, "OnCellDoubleClick", New DataGridViewCellEventArgs(column, row))
    End Sub

    Friend Sub DoubleClickNode(ByVal tree As TreeView, ByVal node As TreeNode)
        tree.SelectedNode = node
        Invoke(tree, "OnNodeMouseDoubleClick", New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 2, 0, 0))
    End Sub

    ''' <summary>The cells of a grid, row by row.</summary>
    Friend Function Cells(ByVal grid As DataGridView) As String()()
        Return grid.Rows.Cast(Of DataGridViewRow)().Select(
            Function(r) r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) Convert.ToString(c.Value)).ToArray()).ToArray()
    End Function
End Module
