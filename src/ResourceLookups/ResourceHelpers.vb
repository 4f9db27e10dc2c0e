' Builds Hashtables that map integer codes to display text. ParseResourceTable reads the table
' from a string resource, and the other functions return fixed tables. Each call builds a new
' Hashtable, so a caller can change its copy without affecting later calls. Looking up a key that
' a table lacks returns Nothing from the Hashtable indexer.
Namespace ResourceLookups
Friend Module ResourceHelpers
	Public Class LookupTables
        ''' <summary>
        ''' Lines are split only on line feeds, and lines without a comma are skipped. If the
        ''' resource uses CRLF endings, each value keeps its trailing carriage return.
        ''' </summary>
        Public Function ParseResourceTable(ByRef resourceName As String) As Hashtable
            Dim arrStr() As String = Split(My.Resources.ResourceManager.GetString(resourceName), vbLf)
            Dim strLine As String = ""
            Dim iCommaPos As Integer
            Dim aHash As New Hashtable
            For Index As Integer = 0 To arrStr.Length - 1
                strLine = arrStr(Index)
                If InStr(strLine, ",") > 0 Then
                    ' InStrRev is 1-based. For "12,Flat" iCommaPos is 3, so Substring(0, 2) gives "12"
                    ' and Substring(3) gives "Flat".
                    iCommaPos = InStrRev(strLine, ",")
                    ' CInt throws on a key that is not numeric. A repeated key makes Hashtable.Add
                    ' throw ArgumentException. A value cannot hold a comma, because the split is
                    ' at the last comma.
                    aHash.Add(CInt(strLine.Substring(0, iCommaPos - 1)), strLine.Substring(iCommaPos))
                End If
            Next
            Return aHash
        End Function
        Public Function Coolant() As Hashtable
            ' Each key is a single bit (8, 16, 32, 64), so a combined value such as 24 has no
            ' entry here.
            Return New Hashtable From {{8, "Flood"}, {16, "Mist"}, {32, "Through-the-tool"}, {64, "Air"}}
        End Function
        Public Function CreateCompensationTable() As Hashtable
            ' Both 0 and -1 have entries, with separate texts.
            Return New Hashtable From {{0, "No Compensation"}, {1, "Left"}, {2, "Right"}, {3, "Computer"}, {4, "Control"}, {-1, "Off"}}
        End Function
        Public Function CreateCutMethodTable() As Hashtable
            Return New Hashtable From {{0, "End of Cycle"}, {1, "Stop at Bottom of Cycle"}, {2, "Stagger"}, {3, "Zigzag"}, {4, "Spiral In"}, {5, "Spiral Out"}, {6, "Revolve Out"}}
        End Function
        Public Function CreateFeedModeTable() As Hashtable
            Dim FeedModes As New Hashtable
            With FeedModes
                .Add(0, "Tolerance")
                .Add(1, "High")
                .Add(2, "Medium")
                .Add(3, "Low")
                .Add(4, "Material0")
                .Add(5, "Material1")
                .Add(6, "Material2")
                .Add(7, "Material3")
                ' Keys 8 through 19 all get the same text, so the finished table has 20 entries
                ' and these twelve cannot be told apart by their text.
                For Index As Integer = 8 To 19
                    .Add(Index, "Material-")
                Next
            End With
            Return FeedModes
        End Function
        Public Function CreateSpeedControlTable() As Hashtable
            Return New Hashtable From {{0, "None"}, {1, "Speed"}, {2, "Region"}, {3, "Percent"}, {4, "High Speed"}}
        End Function
        Public Function CreateOperationTypeTable() As Hashtable
            Return New Hashtable From {{1, "Milling-Face"}, {18, "Milling-Mill_2D"}, {100, "Management"}, {102, "Wire_Edm-Wire_2D"}, {105, "Laser-2D_Trim"}, {106, "Router-Router_2D"}}
        End Function
        Public Function CreateOptionTable() As Hashtable
            ' Shares keys 1, 18, 102, 105 and 106 with the operation type table but has 3 where
            ' that table has 100.
            Return New Hashtable From {{1, "Milling-Control"}, {3, "Wire_Edm-Generic"}, {18, "Milling-Probe"}, {102, "Wire_Edm-Early_Beta"}, {105, "Laser-Solid"}, {106, "Router"}}
        End Function
    End Class
End Module
End Namespace
