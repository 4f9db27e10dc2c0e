' A Mastercam NetHook add-in that opens one of two modal dialogs over the current operations. Run
' opens the Form1 grid and OPviewGroup opens the Form2 viewer. Both first ask
' SearchManager.IsAnyOperations and show an exclamation message instead when it is false. Init,
' Notify and Close only hand off to the base class.
Imports Mastercam.App
Imports Mastercam.App.Types
Imports Mastercam.Support


Namespace OpView20
Public Class Main
    Inherits Mastercam.App.NetHook3App
    ''' <summary>
    ''' Always reports NoErrors, whether the user closes the dialog with OK, Cancel or nothing was
    ''' shown.
    ''' </summary>
    Public Overrides Function Run(ByVal param As Integer) As MCamReturn
        Call ShowOperationGrid()
        Return MCamReturn.NoErrors
    End Function
    Public Overrides Function Init(ByVal param As Integer) As MCamReturn
        Return MyBase.Init(param)
    End Function
    Public Overrides Function Notify(ByVal event_flag As MCamEvent) As MCamReturn
        Return MyBase.Notify(event_flag)
    End Function
    Public Overrides Function Close(ByVal param As Integer) As MCamReturn
        Return MyBase.Close(param)
    End Function
    ''' <summary>
    ''' A second entry point beside Run that shows Form2 instead of Form1 and also always returns
    ''' NoErrors.
    ''' </summary>
    Public Function OPviewGroup(ByVal param As Integer) As MCamReturn
        Call ShowOperationViewer()
        Return MCamReturn.NoErrors
    End Function
    Private Sub ShowOperationGrid()
        If SearchManager.IsAnyOperations() Then
            ' A form shown with ShowDialog is hidden, not disposed, when it closes, so Using
            ' releases it once the dialog returns.
            Using form As Form1 = New Form1()
                form.ShowDialog()
                If (form.DialogResult = DialogResult.Cancel) Or (form.DialogResult = DialogResult.OK) Then

                End If
            End Using
        Else
            MessageBox.Show("No Operations in the Toolpath Manager.", "Vanilla Software Machining", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub
    Private Sub ShowOperationViewer()
        If SearchManager.IsAnyOperations() Then
            Using form As Form2 = New Form2()
                form.ShowDialog()
                If (form.DialogResult = DialogResult.Cancel) Or (form.DialogResult = DialogResult.OK) Then

                End If
            End Using
        Else
            MessageBox.Show("No Operations in the Toolpath Manager.", "Vanilla Software Machining", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub
End Class
End Namespace
