' Reports whether a member holds the active achievement tied to a qualification code, returning
' "On" or "Off". The code picks one achvid, the query looks it up in mbrAch for that CAPID, and
' the answer comes from whether the result is at end of data.
Partial Module SystemCommon1
    Public Function CrewQual(qualification As String, crewCAPID As String) As String
        Dim tempstr As String
        Dim tempquery As String
        Dim capidNumber As Long
        ' "Off" is the default for every early exit and for a query result at end of data.
        tempstr = "Off"
        ' Text that doesn't parse as a Long, such as "12A", returns "Off" before any query is
        ' built or run.
        If Not Long.TryParse(crewCAPID, capidNumber) Then
            CrewQual = tempstr
            Exit Function
        End If
        Select Case qualification
            Case "MP"
                tempquery = "SELECT achvid FROM mbrAch WHERE capid=" & crewCAPID & " AND status='Active' AND achvid=57"
            Case "TMP"
                tempquery = "SELECT achvid FROM mbrAch WHERE capid=" & crewCAPID & " AND status='Active' AND achvid=56"
            Case "MO"
                tempquery = "SELECT achvid FROM mbrAch WHERE capid=" & crewCAPID & " AND status='Active' AND achvid=81"
            Case "MS"
                tempquery = "SELECT achvid FROM mbrAch WHERE capid=" & crewCAPID & " AND status='Active' AND achvid=55"
            Case "AP"
                tempquery = "SELECT achvid FROM mbrAch WHERE capid=" & crewCAPID & " AND status='Active' AND achvid=193"
            Case "MCP"
                tempquery = "SELECT achvid FROM mbrAch WHERE capid=" & crewCAPID & " AND status='Active' AND achvid=166"
            Case "ARCHTRK"
                tempquery = "SELECT achvid FROM mbrAch WHERE capid=" & crewCAPID & " AND status='Active' AND achvid=183"
            Case "ARCHSPC"
                tempquery = "SELECT achvid FROM mbrAch WHERE capid=" & crewCAPID & " AND status='Active' AND achvid=185"
            ' An unlisted code returns "Off" without a query.
            Case Else
                CrewQual = tempstr
                Exit Function
        End Select
        ' For example, "MP" for a member with an active achvid 57 row gives "On".
        If dataEOF(SQLquery(tempquery)) = False Then
            tempstr = "On"
        End If
        CrewQual = tempstr
        Exit Function
    End Function
End Module
