Module Module1

    Sub Main()
        Dim myarrayutils As ArrayUtils = New ArrayUtils()
        Dim myarray() As Integer
        myarray = myarrayutils.NewRandomArray(15, 2, 15)
        myarrayutils.PrintArray(myarray)
        Dim givennumber As Integer

        Console.Write("Enter number to find from list: ")
        ' CInt throws on non-numeric text and rounds fractional input.
        givennumber = CInt(Console.ReadLine())
        Console.WriteLine()
        Console.WriteLine("Linear search for: " & givennumber)
        Console.WriteLine()
        ' This index refers to the unsorted order printed above.
        Console.WriteLine(myarrayutils.SearchLinear(myarray, givennumber))
        Console.WriteLine()
        Console.Write("Selection sort")
        ' Sorting is in place and must come before the binary search, which needs ascending order.
        myarrayutils.SelectionSort(myarray)
        Console.WriteLine()
        Console.Write("Sorted Array: ")
        myarrayutils.PrintArray(myarray)
        Console.WriteLine()
        Console.WriteLine("Ascending? : " & myarrayutils.IsAscending(myarray))
        Console.WriteLine()
        Console.WriteLine("Binary search for: " & givennumber)
        Console.WriteLine(myarrayutils.SearchBinary(myarray, givennumber))
        ' Keeps the console open until Enter is pressed.
        Console.ReadLine()
    End Sub


End Module
