Imports Mastercam.Database

''' <summary>
''' Builds the grid of Form1 and Form2: one row an operation, coded values shown through the label
''' tables of ResourceLookups.
''' </summary>
Friend Module OperationGridHelper
    ' A toolpath whose lowest Z is this close to Z0 counts as near Z0.
    Private Const Z0Tolerance As Double = 0.01
    Private Const TopPlane As String = "Top"

    Private ReadOnly Columns As (Header As String, Type As Type)() = {
        ("序号", GetType(Integer)), ("程序名称", GetType(String)), ("刀具", GetType(String)), ("直径", GetType(Double)),
        ("类型", GetType(String)), ("选项", GetType(String)), ("转速", GetType(Integer)), ("进给", GetType(Double)),
        ("进给方式", GetType(String)), ("冷却", GetType(String)), ("补正", GetType(String)), ("NC文件", GetType(Boolean)),
        ("Z0附近", GetType(Boolean)), ("正前方", GetType(Boolean)), ("切削方式", GetType(String)),
        ("非工件范围", GetType(Boolean)), ("速度控制", GetType(String)), ("ID", GetType(Integer))}

    Public Function ToDataTable(ByVal ops() As Operation) As DataTable
        Dim lookup As New ResourceLookups.LookupTables
        Dim toolTypes = lookup.ParseResourceTable("ToolTypes")
        Dim operationTypes = lookup.CreateOperationTypeTable()
        Dim options = lookup.CreateOptionTable()
        Dim feedModes = lookup.CreateFeedModeTable()
        Dim coolants = lookup.Coolant()
        Dim compensations = lookup.CreateCompensationTable()
        Dim cutMethods = lookup.CreateCutMethodTable()
        Dim speedControls = lookup.CreateSpeedControlTable()
        Dim table As New DataTable
        For Each column In Columns
            table.Columns.Add(column.Header, column.Type)
        Next
        For i As Integer = 0 To ops.Length - 1
            Dim op = ops(i)
            table.Rows.Add(i + 1, op.Name, Label(toolTypes, op.ToolType), op.ToolDiameter, Label(operationTypes, op.OpType),
                           Label(options, op.OpType), op.SpindleSpeed, op.FeedRate, Label(feedModes, op.FeedMode),
                           Label(coolants, op.Coolant), Label(compensations, op.CutterComp), HasNCFile(op),
                           Math.Abs(op.MinZ) <= Z0Tolerance, op.ToolPlane = TopPlane, Label(cutMethods, op.CutMethod),
                           LeavesStock(op), Label(speedControls, op.SpeedControl), op.ID)
        Next
        Return table
    End Function

    ''' <summary>The folder of the open part file.</summary>
    Public Function GetFileDirectory() As String
        Return System.IO.Path.GetDirectoryName(Mastercam.IO.FileManager.CurrentFileName)
    End Function

    ''' <summary>The version of the host program that runs the plug-in.</summary>
    Public Function GetMcVersion() As String
        Return Application.ProductVersion
    End Function

    ' A code with no entry in its table shows an empty cell.
    Private Function Label(ByVal table As Hashtable, ByVal code As Integer) As String
        Return If(CStr(table(code)), "")
    End Function

    Private Function HasNCFile(ByVal op As Operation) As Boolean
        Return Not String.IsNullOrEmpty(op.NCFile) AndAlso System.IO.File.Exists(System.IO.Path.Combine(GetFileDirectory(), op.NCFile))
    End Function

    ' True where the toolpath's box leaves the stock box of the machine group that holds it.
    Private Function LeavesStock(ByVal op As Operation) As Boolean
        Dim g = op.OwnerGroup
        While g IsNot Nothing AndAlso Not g.IsMachineGroup()
            g = g.GetParentGroup()
        End While
        If g Is Nothing Then Return False
        Return op.MinX < g.MinX OrElse op.MinY < g.MinY OrElse op.MinZ < g.MinZ OrElse
               op.MaxX > g.MaxX OrElse op.MaxY > g.MaxY OrElse op.MaxZ > g.MaxZ
    End Function
End Module
