''' <summary>
''' Fills a 15-element array with random values from 2 to 15, prints it and reads a number. It then
''' runs the linear search on the unsorted array, sorts the array in place and runs the binary
''' search on it. The binary search must come after the sort, so the two printed indexes can differ
''' for the same number.
''' </summary>
Module Module1

    Sub Main()
        Dim myarrayutils As ArrayUtils = New ArrayUtils()
        Dim myarray() As Integer
        myarray = myarrayutils.NewRandomArray(15, 2, 15)
        myarrayutils.PrintArray(myarray)
        Dim givennumber As Integer

        Console.Write("Enter number to find from list: ")
        ' CInt rounds fractional input.
        Try
            givennumber = CInt(Console.ReadLine())
        Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
            ' Text that is not a number leaves givennumber at 0, which the array never holds.
        End Try
        Console.WriteLine()
        Console.WriteLine("Linear search for: " & givennumber)
        Console.WriteLine()
        Console.WriteLine(myarrayutils.SearchLinear(myarray, givennumber))
        Console.WriteLine()
        Console.Write("Selection sort")
        ' The return value is unused, because the ByRef parameter sorts myarray itself.
        myarrayutils.SelectionSort(myarray)
        Console.WriteLine()
        Console.Write("Sorted Array: ")
        myarrayutils.PrintArray(myarray)
        Console.WriteLine()
        Console.WriteLine("Ascending? : " & myarrayutils.IsAscending(myarray))
        Console.WriteLine()
        Console.WriteLine("Binary search for: " & givennumber)
        Console.WriteLine(myarrayutils.SearchBinary(myarray, givennumber))
        ' Waits for Enter so the console stays open.
        Console.ReadLine()
    End Sub


End Module
