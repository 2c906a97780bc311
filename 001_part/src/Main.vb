' Reads numbers from the console in a loop and looks each one from 1 to 15 up in a fixed sorted
' array, first with a linear scan and then with a binary search, printing the index each finds.
' Main owns the array and the loop. Both search functions only print and return 0, so their
' results go unused. Entering 0 ends the loop, and any other input is refused before the prompt
' repeats.
Option Strict On
Imports System.Console

Module Main

    <STAThread()> _
    Sub Main()
        ' The bound 14 gives 15 slots, indices 0 to 14, holding 1 to 15, so value v sits at index
        ' v - 1.
        Dim arey(14) As Integer
        arey(0) = 1
        arey(1) = 2
        arey(2) = 3
        arey(3) = 4
        arey(4) = 5
        arey(5) = 6
        arey(6) = 7
        arey(7) = 8
        arey(8) = 9
        arey(9) = 10
        arey(10) = 11
        arey(11) = 12
        arey(12) = 13
        arey(13) = 14
        arey(14) = 15

        ' Starting at 1 rather than 0 makes the loop body run at least once.
        Dim value As Integer = 1
        Do Until value = 0
            Write("Enter a number from 1 - 15 or (0) to exit: ")
            Try
                value = CInt(ReadLine())
            Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
                ' Empty, non-numeric or too large input is refused below like any number outside 1 - 15.
                value = -1
            End Try

            ' Only values known to be in the array reach the searches, so both always find their
            ' target.
            If value <= 15 And value >= 1 Then
                LinearSearch(arey, value)
                BinarySearch(arey, value)
            ElseIf value = 0 Then
                WriteLine("Thank you for trying Visual Basic pogi style!")
                WriteLine("Please come again! =)")
            Else
                WriteLine("Stupiiiiiiiiiid..")
            End If
        Loop

    End Sub
    Function LinearSearch(ByVal arey() As Integer, ByVal value As Integer) As Object
        Dim index As Integer = 0
        Dim flaggedIndex As Integer = 0
        WriteLine("Initiating Linear Search sequence...")
        ' Value v prints v - 1 misses before its hit.
        For index = 0 To arey.Length - 1
            If arey(index) = value Then
                flaggedIndex = index
                WriteLine("    Index: " & flaggedIndex & " Item found")
                Exit For
            Else
                WriteLine("    Index: " & index & " Item not found")
            End If
        Next
        WriteLine("    Using Linear Search: Item was found on index number " & flaggedIndex)
        Return 0
    End Function
    Function BinarySearch(ByVal arey() As Integer, ByVal value As Integer) As Object
        WriteLine()
        WriteLine("Initiating Binary Search sequence...")
        Dim low As Integer
        Dim high As Integer
        Dim middle As Integer
        Dim locationOfValue As Integer

        high = arey.Length - 1
        low = 0
        middle = 0
        locationOfValue = 0
        ' With 15 items the first probe is index 7. For 12, that probe holds 8, so low becomes 8,
        ' the next probe is (14 + 8) \ 2 = 11, and index 11 holds 12.
        middle = (high - low) \ 2
        locationOfValue = middle
        While Not value = arey(middle)
            If arey(middle) > value Then
                high = middle - 1
                middle = (high + low) \ 2
            ElseIf arey(middle) < value Then
                low = middle + 1
                middle = (high + low) \ 2
            End If

            locationOfValue = middle
        End While

        WriteLine("    Using Binary Search: Value is found on index number " & locationOfValue)
        Return 0
    End Function
End Module
