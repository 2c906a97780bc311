''' <summary>
''' Builds, prints, searches, sorts and order-checks Integer arrays. SelectionSort reorders the
''' caller's array in place through Swap, and IsAscending checks the result. SearchBinary relies on
''' that sorted order, while SearchLinear accepts any order. Both searches return an index or -1.
''' </summary>
Public Class ArrayUtils

    Public Function NewRandomArray(ByVal Length As Integer, ByVal LBound As Integer, ByVal Ubound As Integer) As Integer()
        Dim i As Integer
        ' Length 0 gives bounds 0 to -1, which is an empty array.
        Dim DataArray(Length - 1) As Integer
        For i = 0 To Length - 1
            ' Rnd is in [0, 1) and CInt rounds, so values run from LBound to Ubound inclusive,
            ' with the two end values half as likely as the rest.
            DataArray(i) = CInt(LBound + Rnd() * (Ubound - LBound))
        Next
        Return DataArray
    End Function

    Public Sub PrintArray(ByVal DataArray() As Integer)
        Dim Data As Integer
        For Each Data In DataArray
            Console.Write(Data.ToString & " ")
        Next
        Console.WriteLine()
    End Sub

    ''' <summary>
    ''' MyArray must be sorted ascending and non-empty, since MyArray(mid_index) is read before any
    ''' check. With 15 elements the first probe is index 7. A value not in MyArray returns -1.
    ''' </summary>
    Public Function SearchBinary(ByVal MyArray() As Integer, ByVal value As Integer)
        Console.WriteLine()
        Console.WriteLine("Initiating Binary Search sequence...")
        Dim end_index, begin_index, mid_index, missingnumberIndex As Integer
        end_index = MyArray.Length - 1
        begin_index = 0
        mid_index = 0
        missingnumberIndex = 0
        ' begin_index is 0 here, so this is end_index \ 2.
        mid_index = (end_index - begin_index) \ 2
        If Not value = MyArray(mid_index) Then
            ' Each pass shrinks the range by dropping mid_index and the side that cannot hold
            ' value.
            Do Until value = MyArray(mid_index) OrElse begin_index > end_index
                If MyArray(mid_index) > value Then
                    end_index = mid_index - 1
                    mid_index = (end_index + begin_index) \ 2
                ElseIf MyArray(mid_index) < value Then
                    begin_index = mid_index + 1
                    mid_index = (end_index + begin_index) \ 2
                End If
                missingnumberIndex = mid_index
            Loop
            ' The loop may also stop on an empty range, so the last probe is checked again.
            ' Seeking a value above all 15 elements probes 7, 11, 13 and 14, then returns -1.
            If Not value = MyArray(mid_index) Then missingnumberIndex = -1
        Else
            missingnumberIndex = mid_index
        End If
        Return missingnumberIndex
    End Function

    ''' <summary>
    ''' Returns the index of the first match; if nothing matches, -1 is returned.
    ''' </summary>
    Public Function SearchLinear(ByVal MyArray() As Integer, ByVal value As Integer)
        Dim missingnumberIndex As Integer = -1
        Dim index As Integer = 0
        Console.WriteLine("Initiating Linear Search sequence...")
        ' An empty array skips the loop and returns -1.
        For index = 0 To MyArray.Length - 1

            If MyArray(index) = value Then
                missingnumberIndex = index
                Exit For
            End If
        Next
        Return missingnumberIndex
    End Function

    Public Function SelectionSort(ByRef MyArray() As Integer) As Integer()
        Dim i, ctr, smallnumberIndex As Integer
        For i = 1 To MyArray.Length - 1
            ' Position i - 1 receives the smallest value from i - 1 onward: [3, 1, 2] becomes [1,
            ' 3, 2], then [1, 2, 3].
            smallnumberIndex = i - 1
            For ctr = i - 1 To MyArray.Length - 1
                If MyArray(ctr) < MyArray(smallnumberIndex) Then
                    smallnumberIndex = ctr

                End If
            Next
            Swap(MyArray, smallnumberIndex, i - 1)
        Next
        Return MyArray
    End Function


    Public Sub Swap(ByRef MyArray() As Integer, ByVal smallnumberIndex As Integer, ByVal ctr As Integer)
        Dim temp As Integer = MyArray(ctr)
        MyArray(ctr) = MyArray(smallnumberIndex)
        MyArray(smallnumberIndex) = temp
    End Sub

    Public Function IsAscending(ByVal MyArray() As Integer) As Boolean
        Dim i As Integer
        Dim result As Boolean = True
        ' Equal neighbours count as ascending, and empty or one-element arrays return True.
        For i = 0 To MyArray.Length - 2
            If MyArray(i + 1) < MyArray(i) Then
                result = False
                Exit For
            End If
        Next
        Return result
    End Function
End Class
