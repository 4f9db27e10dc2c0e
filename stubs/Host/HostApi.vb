' Stand-in for the CAD/CAM host program's plug-in API, which is not on these machines. It holds
' the part that FileManager.Open reads from a plain XML part file: nested group elements (the
' outermost are machine groups), operation elements inside them, and attributes named after the
' fields below. Every answer comes from that part.
Imports System.Globalization

Namespace Mastercam.App.Types
    Public Enum MCamReturn
        NoErrors
    End Enum

    Public Enum MCamEvent
        None
    End Enum
End Namespace

Namespace Mastercam.App
    ''' <summary>Base of a plug-in: the host calls Init, then an entry such as Run, then Close.</summary>
    Public MustInherit Class NetHook3App
        Public MustOverride Function Run(ByVal param As Integer) As Types.MCamReturn

        Public Overridable Function Init(ByVal param As Integer) As Types.MCamReturn
            Return Types.MCamReturn.NoErrors
        End Function

        Public Overridable Function Notify(ByVal event_flag As Types.MCamEvent) As Types.MCamReturn
            Return Types.MCamReturn.NoErrors
        End Function

        Public Overridable Function Close(ByVal param As Integer) As Types.MCamReturn
            Return Types.MCamReturn.NoErrors
        End Function
    End Class
End Namespace

Namespace Mastercam.Database
    Public Class Operation
        Public ID As Integer
        Public Name As String
        Public ToolType As Integer
        Public ToolDiameter As Double
        Public OpType As Integer
        Public SpindleSpeed As Integer
        Public FeedRate As Double
        Public FeedMode As Integer
        Public Coolant As Integer
        Public CutterComp As Integer
        Public CutMethod As Integer
        Public SpeedControl As Integer
        ''' <summary>The name of the operation's NC file.</summary>
        Public NCFile As String
        ''' <summary>The name of the operation's tool plane.</summary>
        Public ToolPlane As String
        ''' <summary>The toolpath's box.</summary>
        Public MinX, MinY, MinZ, MaxX, MaxY, MaxZ As Double
        Public Selected, Dirty As Boolean
        ''' <summary>The group that holds the operation.</summary>
        Public OwnerGroup As Support.Group

        Public Sub Regenerate()
            Dirty = False
        End Sub
    End Class
End Namespace

Namespace Mastercam.Support
    Public Class Group
        Public ID As Integer
        Public Name As String
        ''' <summary>Set for the outermost groups unless the part file says Machine="False".</summary>
        Public Machine As Boolean
        ''' <summary>A machine group's stock box.</summary>
        Public MinX, MinY, MinZ, MaxX, MaxY, MaxZ As Double
        Friend Parent As Group

        Public Function IsMachineGroup() As Boolean
            Return Machine
        End Function

        Public Function GetParentGroup() As Group
            Return Parent
        End Function
    End Class

    ''' <summary>The open part: its groups, parents before children, and its operations, in the order of the file.</summary>
    Friend Module Part
        Friend ReadOnly Groups As New List(Of Group)
        Friend ReadOnly Operations As New List(Of Database.Operation)
    End Module

    Public NotInheritable Class SearchManager
        Public Shared Function IsAnyOperations() As Boolean
            Return Operations.Count > 0
        End Function

        Public Shared Function GetOperations(Optional ByVal selectedOnly As Boolean = False) As Database.Operation()
            Return Operations.Where(Function(op) op.Selected OrElse Not selectedOnly).ToArray()
        End Function

        ''' <summary>The operations that the group holds itself.</summary>
        Public Shared Function GetOperations(ByVal groupId As Integer) As Database.Operation()
            Return Operations.Where(Function(op) op.OwnerGroup.ID = groupId).ToArray()
        End Function

        Public Shared Function GetOperation(ByVal id As Integer) As Database.Operation
            Return Operations.Find(Function(op) op.ID = id)
        End Function

        Public Shared Function GetGroups() As Group()
            Return Groups.ToArray()
        End Function
    End Class
End Namespace

Namespace Mastercam.Operations
    Public NotInheritable Class OperationsManager
        Public Shared Sub SelectOperations(ByVal ops As Database.Operation())
            For Each op In ops
                op.Selected = True
            Next
        End Sub

        Public Shared Sub SelectAllOperations()
            SelectOperations(Support.Part.Operations.ToArray())
        End Sub

        ''' <summary>The stand-in keeps no buffered operations, so there is nothing to clear.</summary>
        Public Shared Sub ClearBufferedOps()
        End Sub
    End Class
End Namespace

Namespace Mastercam.IO.Types
    Public Enum DialogReturnType
        Cancel = 0
        OK = 1
    End Enum
End Namespace

Namespace Mastercam.IO
    Public NotInheritable Class FileManager
        Public Shared Property CurrentFileName As String

        Public Shared Sub Open(ByVal fileName As String)
            CurrentFileName = System.IO.Path.GetFullPath(fileName)
            Support.Part.Groups.Clear()
            Support.Part.Operations.Clear()
            Read(XDocument.Load(fileName).Root, Nothing)
        End Sub

        Private Shared Sub Read(ByVal parent As XElement, ByVal owner As Support.Group)
            For Each e In parent.Elements()
                If e.Name = "group" Then
                    Dim g As New Support.Group With {.Parent = owner, .Machine = owner Is Nothing}
                    SetFields(g, e)
                    Support.Part.Groups.Add(g)
                    Read(e, g)
                Else
                    Dim op As New Database.Operation With {.OwnerGroup = owner}
                    SetFields(op, e)
                    Support.Part.Operations.Add(op)
                End If
            Next
        End Sub

        ' Each attribute sets the field of the same name.
        Private Shared Sub SetFields(ByVal target As Object, ByVal e As XElement)
            For Each a In e.Attributes()
                Dim f = target.GetType().GetField(a.Name.LocalName)
                f.SetValue(target, Convert.ChangeType(a.Value, f.FieldType, CultureInfo.InvariantCulture))
            Next
        End Sub
    End Class

    Public NotInheritable Class DialogManager
        Public Shared Sub [Error](ByVal title As String, ByVal text As String)
            MessageBox.Show(text, title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub

        ''' <summary>
        ''' The host's operation editor: a modal dialog with a box for each value of the operation.
        ''' OK writes the changed values back and marks the operation dirty.
        ''' </summary>
        Public Shared Function EditOperation(ByVal op As Database.Operation) As Types.DialogReturnType
            Dim fields = GetType(Database.Operation).GetFields().Where(
                Function(f) f.Name <> "ID" AndAlso {GetType(String), GetType(Integer), GetType(Double)}.Contains(f.FieldType)).ToArray()
            Dim shown = Function(f As System.Reflection.FieldInfo) Convert.ToString(f.GetValue(op), CultureInfo.InvariantCulture)
            Using dlg As New Form With {.Text = op.Name, .AutoSize = True, .FormBorderStyle = FormBorderStyle.FixedDialog,
                                        .MinimizeBox = False, .MaximizeBox = False, .StartPosition = FormStartPosition.CenterScreen}
                Dim table As New TableLayoutPanel With {.ColumnCount = 2, .AutoSize = True}
                For Each f In fields
                    table.Controls.Add(New Label With {.Text = f.Name, .AutoSize = True, .Anchor = AnchorStyles.Left})
                    table.Controls.Add(New TextBox With {.Name = f.Name, .Text = shown(f), .Width = 200})
                Next
                Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
                Dim cancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
                table.Controls.AddRange({ok, cancel})
                dlg.Controls.Add(table)
                dlg.AcceptButton = ok
                dlg.CancelButton = cancel
                If dlg.ShowDialog() <> DialogResult.OK Then Return Types.DialogReturnType.Cancel
                For Each f In fields
                    Dim text = table.Controls(f.Name).Text
                    If text <> shown(f) Then
                        f.SetValue(op, Convert.ChangeType(text, f.FieldType, CultureInfo.InvariantCulture))
                        op.Dirty = True
                    End If
                Next
                Return Types.DialogReturnType.OK
            End Using
        End Function
    End Class
End Namespace
