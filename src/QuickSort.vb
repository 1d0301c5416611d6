Option Strict Off
Option Explicit On
Public Class QuickSort

    ''' <summary>
    ''' Sorts columns lo0 to hi0 of a 13-row table by field 0 in place; each column is one record
    ''' and its other twelve fields move with it.
    ''' </summary>
    Public Function Sort( _
            ByVal sDataArray(,) As String, _
            ByVal lo0 As Long, _
            ByVal hi0 As Integer) As Boolean
        '
        ' Two dimensional quick sort algorithm for sDataArray(12, n)
        '

        Dim i As Long
        Dim lo As Long
        Dim hi As Long
        Dim Counter As Integer
        Dim sPivotArray() As String
        Dim sTempArray(12) As String

        ' Initialize variables.
        lo = 0
        hi = 0
        Counter = 0
        i = 0
        ReDim sPivotArray(12)

        lo = lo0
        hi = hi0

        ' An empty or single-record range needs no work.
        If lo >= hi Then Exit Function

        ' If there are only two elements in the current partition compare
        ' them and return.

        If lo = hi - 1 Then
            If sDataArray(0, lo) > sDataArray(0, hi) Then
                For Counter = 0 To 12
                    sTempArray(Counter) = sDataArray(Counter, lo)
                Next Counter

                ' swap elements
                For Counter = 0 To 12
                    sDataArray(Counter, lo) = sDataArray(Counter, hi)
                Next Counter

                For Counter = 0 To 12
                    sDataArray(Counter, hi) = sTempArray(Counter)
                Next Counter
            End If
            Sort = True
            Exit Function
        End If

        ' Select a middle element as the pivot point.  Place the
        ' pivot point at the end of the array.

        ' Selects the center most record
        For Counter = 0 To 12
            ' (lo + hi) / 2 is a Double rounded to even on conversion: lo 0, hi 3 gives 1.5, which
            ' picks column 2; lo 1, hi 4 gives 2.5, also column 2.
            sPivotArray(Counter) = sDataArray(Counter, (lo + hi) / 2)
        Next Counter

        ' transfer values
        For Counter = 0 To 12
            sDataArray(Counter, (lo + hi) / 2) = sDataArray(Counter, hi)
        Next Counter

        For Counter = 0 To 12
            ' The pivot record is parked at hi and a copy kept in sPivotArray, so the scans compare
            ' against sPivotArray(0) while records move.
            sDataArray(Counter, hi) = sPivotArray(Counter)
        Next Counter

        Do While lo < hi
            ' Search from the left end of the list.  Stop when you get
            ' to a value that is less than or equal to the pivot point
            ' value or when lo reaches the right end of the list.

            Do While (sDataArray(0, lo) <= sPivotArray(0)) And lo < hi
                lo = lo + 1
            Loop

            ' Search from the right end of the list.  Stop when you get
            ' to a value that is greater than or equal to the pivot point
            ' value or when hi reaches the left end of the list.

            Do While (sPivotArray(0) <= sDataArray(0, hi)) And lo < hi
                hi = hi - 1
            Loop

            ' If lo is less than hi then the search from the left and the
            ' search from the right stopped before the pointers 'crossed
            ' paths'.  Therefore, the values of the dataArray pointed to by
            ' lo and hi have not yet been partitioned.  (Low values are on
            ' the left side of the list and high values are on the right
            ' side.)
            ' Interchange these items and then continue to search.  If lo
            ' is not less than hi, then the array has been completely
            ' partitioned and the loop terminates.

            If lo < hi Then
                For Counter = 0 To 12
                    sTempArray(Counter) = sDataArray(Counter, lo)
                Next Counter

                ' swap elements
                For Counter = 0 To 12
                    sDataArray(Counter, lo) = sDataArray(Counter, hi)
                Next Counter

                For Counter = 0 To 12
                    sDataArray(Counter, hi) = sTempArray(Counter)
                Next Counter
            End If
        Loop

        ' Interchange pivot point element and first element in the upper
        ' partition.  This places the pivot point in its proper position
        ' within the sorted array.

        For Counter = 0 To 12
            ' Partitioning ends with lo equal to hi; the record there moves to hi0 and the pivot
            ' takes its slot, splitting the range around it.
            sDataArray(Counter, hi0) = sDataArray(Counter, hi)
        Next Counter

        For Counter = 0 To 12
            sDataArray(Counter, hi) = sPivotArray(Counter)
        Next Counter

        ' Sort the two sub-lists
        Call Sort(sDataArray, lo0, lo - 1)
        Call Sort(sDataArray, hi + 1, hi0)

    End Function

    ''' <summary>
    ''' All four entered codes must match gl_sSecurityCode(0) to (3); And evaluates every comparison
    ''' rather than stopping at the first mismatch.
    ''' </summary>
    Public Function bUnlockByProxyB(ByVal unlockFormHandle As frmSecurity) As Boolean
        Dim localFormHandle As frmSecurity
        localFormHandle = unlockFormHandle
        ' Verify the proxy code against the generated code.
        If localFormHandle.txtCode1.Text = gl_sSecurityCode(0) And _
           localFormHandle.txtCode2.Text = gl_sSecurityCode(1) And _
           localFormHandle.txtCode3.Text = gl_sSecurityCode(2) And _
           localFormHandle.txtCode4.Text = gl_sSecurityCode(3) Then bUnlockByProxyB = True _
        Else bUnlockByProxyB = False
    End Function
End Class
