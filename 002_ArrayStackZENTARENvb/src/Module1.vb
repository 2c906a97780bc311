''' <summary>
''' Reads console lines until an empty one, pushes each onto a fixed-size string stack, then prints
''' the top and pops the entries back out, newest first. ArrayStack keeps the newest item at index 0
''' and shifts the whole array on every push and pop.
''' </summary>
Module Module1

    Sub Main()
        Dim stack As New ArrayStack
        Dim count As Integer = 0
        Dim input As String
        Do
            Console.Write("Enter a line to push or an empty line to stop: ")
            input = Console.ReadLine()
            ' In Visual Basic, Nothing compares equal to "", so end of input also ends the loop.
            If input = "" Then Exit Do
            stack.Push(input)
            count += 1
        Loop
        Console.WriteLine("Top: " & stack.Peek())
        ' Pop leaves a copy in the last slot, so it pops what was pushed, at most Length entries.
        For count = Math.Min(count, stack.Length) To 1 Step -1
            Console.WriteLine(stack.Pop())
        Next
    End Sub
    Public Class ArrayStack
        Dim I, Temp As Integer
        ''' <summary>
        ''' Upper bound 16 gives 17 slots; Push drops whatever sits in index 16.
        ''' </summary>
        Dim array(16) As String
        Dim ret As String

        Public ReadOnly Property Length() As Integer
            Get
                Return 16
            End Get
        End Property
        Public Sub Push(ByVal input As String)
            ' Starting at 15 moves array(15) into array(16); so once 17 items are held, the 18th
            ' push discards the first.
            I = array.Length - 2
            While I >= 0
                array(I + 1) = array(I)
                I -= 1
            End While
            array(0) = input
        End Sub
        Function Pop() As String
            ret = array(0)
            Temp = array.Length - 1
            For I = 0 To Temp - 1
                array(I) = array(I + 1)
            Next
            Return ret
        End Function
        Function Peek() As String
            Return array(0)
        End Function
    End Class
End Module
