Imports Mastercam.Support

''' <summary>The rules of the grid, on the sample's operations: Face, Contour, Drill, Pocket, Chamfer.</summary>
Public Class GridTests
    Private Shared Function SampleTable() As DataTable
        OpenSample()
        Return OperationGridHelper.ToDataTable(SearchManager.GetOperations())
    End Function

    <Fact>
    Public Sub CodesShowTheirLabels_CodesWithNoEntryShowEmptyCells()
        Dim rows = SampleTable().Rows
        Assert.Equal("", rows(1)("冷却"))            ' coolant 24 is two bits, and has no entry
        Assert.Equal("Off", rows(1)("补正"))         ' -1 is a key of its own
        Assert.Equal("Material-", rows(1)("进给方式")) ' feed mode 12 is one of the keys 8 to 19
        Assert.Equal("", rows(2)("进给方式"))        ' 21 is past them
        Assert.Equal("", rows(4)("刀具"))            ' tool type 4 is not in the ToolTypes text
        ' The ToolTypes text ends with an empty line, which has no comma and is skipped.
        Assert.Equal(9, New ResourceLookups.LookupTables().ParseResourceTable("ToolTypes").Count)
    End Sub

    <Fact>
    Public Sub ChecksHoldOnlyWhereTheirRuleDoes()
        Dim rows = SampleTable().Rows.Cast(Of DataRow)()
        Dim column = Function(name As String) rows.Select(Function(r) CBool(r(name))).ToArray()
        Assert.Equal({True, False, False, False, False}, column("NC文件"))     ' CONTOUR.NC and CHAMFER.NC are not beside the part
        Assert.Equal({True, False, False, False, True}, column("Z0附近"))      ' lowest Z 0 and -0.005
        Assert.Equal({True, False, True, True, True}, column("正前方"))        ' Contour is on the Front plane
        Assert.Equal({False, True, False, False, False}, column("非工件范围")) ' Contour's box passes the stock in X and Y
    End Sub
End Class
