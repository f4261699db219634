''' <summary>
''' Keeps a growing list of tee ID and display side pairs in two parallel arrays that always have
''' the same length, and Count is TeeID's length, or zero while nothing has been added. Add grows
''' both arrays by one with ReDim Preserve, copying them each time, and does not reject duplicates,
''' so Exists can be used first to test for a pair. Key returns the pair as text, for example tee 12
''' with a side value of 1 gives "12-1", and returns Nothing for a position at or past Count.
''' </summary>
Public Structure TeesSelected
    Public TeeID() As Integer
    Public Side() As Scorecard.DisplaySide

    Public Function Exists(ByVal nTeeID As Integer, ByVal nSide As Scorecard.DisplaySide) As Boolean
        Dim nPos As Integer

        For nPos = 0 To Count - 1
            If TeeID(nPos) = nTeeID AndAlso Side(nPos) = nSide Then
                Exists = True
                Exit Function
            End If
        Next

    End Function

    Public Sub Add(ByVal nTeeID As Integer, ByVal nSide As Scorecard.DisplaySide)
        Dim nPos As Integer

        nPos = Count

        ReDim Preserve TeeID(nPos)
        ReDim Preserve Side(nPos)

        TeeID(nPos) = nTeeID
        Side(nPos) = nSide

    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            If TeeID Is Nothing Then
                Count = 0
            Else
                Count = TeeID.Length
            End If
        End Get
    End Property


    Public Function Key(ByVal nPos As Integer) As String
        If Count > nPos Then
            Key = String.Format("{0}-{1}", TeeID(nPos), Convert.ToInt32(Side(nPos)))
        End If
    End Function

End Structure
