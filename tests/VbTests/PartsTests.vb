Imports System.IO
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' These tests swap the process-wide Console input and output, which is why the assembly attribute
''' above turns off parallel test runs; two tests redirecting Console at once would mix their text.
''' </summary>
Public Class PartsTests

    ' Runs a program's Main with the given lines typed in and returns what it printed.
    Private Shared Function Run(main As Action, ParamArray lines() As String) As String
        Dim output As New StringWriter()
        ' Joining with LF and adding a final LF makes every scripted line, including the last, a
        ' complete line for Console.ReadLine; after the script runs out, ReadLine returns Nothing.
        Console.SetIn(New StringReader(String.Join(vbLf, lines) & vbLf))
        Console.SetOut(output)
        main()
        ' CRLF is turned into LF so the expected strings can be written with vbLf alone.
        Return output.ToString().Replace(vbCrLf, vbLf)
    End Function

    <Fact>
    Public Sub SearchesFindNumbersAndRefuseOthers()
        ' The values 5 and 8 are expected at indexes 4 and 7, and each is reported by both linear
        ' and binary search. The refusal text need only appear once among the later entries, and
        ' the run must end with the goodbye lines.
        Dim output = Run(AddressOf Global.Main.Main, "5", "8", "20", "", "abc", "0")
        Assert.Contains("    Index: 4 Item found" & vbLf & "    Using Linear Search: Item was found on index number 4" & vbLf & vbLf &
                        "Initiating Binary Search sequence..." & vbLf & "    Using Binary Search: Value is found on index number 4" & vbLf, output)
        Assert.Contains("    Index: 7 Item found" & vbLf & "    Using Linear Search: Item was found on index number 7" & vbLf & vbLf &
                        "Initiating Binary Search sequence..." & vbLf & "    Using Binary Search: Value is found on index number 7" & vbLf, output)
        Assert.Contains("Stupiiiiiiiiiid..", output)
        Assert.EndsWith("Thank you for trying Visual Basic pogi style!" & vbLf & "Please come again! =)" & vbLf, output)
    End Sub

    <Fact>
    Public Sub ArrayStackPopsNewestFirst()
        ' Three words are pushed and the blank line ends input, so popping must return them newest
        ' first.
        Assert.EndsWith("Top: gamma" & vbLf & "gamma" & vbLf & "beta" & vbLf & "alpha" & vbLf,
                        Run(AddressOf ArrayStack_ZENTAREN.vb.Module1.Main, "alpha", "beta", "gamma", ""))
    End Sub

    <Fact>
    Public Sub CalculatorWorksOutExpressionsAndAnswersMistakes()
        ' "1+2*3" gives postfix "1 2 3 * +": the * binds first, so 2*3=6 and then 1+6=7. In "-2+5"
        ' the leading minus stays part of the number. A blank line draws its own message, and
        ' "exit" ends the loop.
        Dim output = Run(AddressOf Testing.Main.Main, "1+2*3", "(1+2)*3", "-2+5", "1.5*2", "abc", "", "exit")
        Assert.Contains("1 + 2 * 3" & vbLf & "Converted to Postfix: " & vbLf & "1 2 3 * + " & vbLf & "7" & vbLf, output)
        Assert.Contains("( 1 + 2 ) * 3" & vbLf & "Converted to Postfix: " & vbLf & "1 2 + 3 * " & vbLf & "9" & vbLf, output)
        Assert.Contains("-2 5 + " & vbLf & "3" & vbLf, output)
        Assert.Contains("1.5 2 * " & vbLf & "3" & vbLf, output)
        Assert.Contains("a b c" & vbLf & "Variables you entered are not yet initialized" & vbLf &
                        "You are typing an expression language i do not know of.." & vbLf &
                        "Please enter an expression i understand and don't abuse the OPERANDS!!!" & vbLf, output)
        Assert.Contains("Wala namang ininput", output)
        Assert.EndsWith("Thank you for using our Infix-Postfix program" & vbLf, output)
    End Sub

    <Fact>
    Public Sub CalculatorStartsAfreshAfterAnUnreadableLine()
        ' Each good expression follows a line that could not be read, so nothing left from a
        ' failed parse may affect the next result.
        Dim output = Run(AddressOf Testing.Main.Main, "2*-", "1+1", "-", "3*3", "exit")
        Assert.Contains("1 + 1" & vbLf & "Converted to Postfix: " & vbLf & "1 1 + " & vbLf & "2" & vbLf, output)
        Assert.Contains("3 * 3" & vbLf & "Converted to Postfix: " & vbLf & "3 3 * " & vbLf & "9" & vbLf, output)
    End Sub

    <Fact>
    Public Sub CalculatorWindowWorksOutTheKeysClicked()
        Using window As New Testing.TheFutureCalculator()
            ' The window is shown so its buttons can be selected; PerformClick raises Click only
            ' on a button that can be selected.
            window.Show()
            For Each key In {window.Button1, window.Button11, window.Button2, window.Button17}
                key.PerformClick()
            Next
            Assert.Equal("3", window.TextBox1.Text)
            ' The second sequence starts while the text box still holds "3", and it must leave
            ' "54".
            For Each key In {window.Button15, window.Button6, window.Button11, window.Button5, window.Button16, window.Button13, window.Button4, window.Button17}
                key.PerformClick()
            Next
            Assert.Equal("54", window.TextBox1.Text)
            ' Button11 clicked alone before Button17 must produce the calculator's error text.
            window.Button11.PerformClick()
            window.Button17.PerformClick()
            Assert.Equal("You are typing an expression language i do not know of..", window.TextBox1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub LinkedListDemoPrintsItsStudentsInOrder()
        ' Only the start of the output is checked; the dashes mark where the second printed list
        ' begins.
        Assert.StartsWith("Tom" & vbLf & "Ben" & vbLf & "Ana" & vbLf & "Max" & vbLf & "-----" & vbLf & "Mia" & vbLf & "Eva" & vbLf & "Zoe" & vbLf,
                          Run(AddressOf LLDemo2.Module1.Main))
    End Sub

    <Fact>
    Public Sub PortfolioSortsItsRandomArray()
        Dim output = Run(AddressOf Portfolio_Final_Quarter1.Module1.Main, "7").Split(CChar(vbLf))
        Dim random = output(0).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries).Select(AddressOf Integer.Parse)
        ' Substring(14) drops the 14-character "Sorted Array: " prefix before the numbers are
        ' parsed.
        Dim sorted = output.Single(Function(line) line.StartsWith("Sorted Array: ")).Substring(14).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries).Select(AddressOf Integer.Parse)
        Assert.Equal(15, random.Count())
        ' The sorted line must hold exactly the first line's 15 numbers in ascending order,
        ' duplicates included.
        Assert.Equal(random.OrderBy(Function(n) n), sorted)
        Assert.Contains("Ascending? : True", output)
        ' An entry that is not a number makes the program search for 0.
        Assert.Contains("Binary search for: 0", Run(AddressOf Portfolio_Final_Quarter1.Module1.Main, "abc"))
    End Sub

    <Fact>
    Public Sub ArrayUtilsSearchesSortedArraysAndSpotsUnsortedOnes()
        Dim utils As New Portfolio_Final_Quarter1.ArrayUtils()
        ' In {1,3,5,7,9}, 5 is at index 2 and 9 is at the last index, 4. The absent 4 gives -1
        ' from both searches.
        Assert.Equal(2, CInt(utils.SearchBinary(New Integer() {1, 3, 5, 7, 9}, 5)))
        Assert.Equal(4, CInt(utils.SearchBinary(New Integer() {1, 3, 5, 7, 9}, 9)))
        Assert.Equal(-1, CInt(utils.SearchBinary(New Integer() {1, 3, 5, 7, 9}, 4)))
        Assert.Equal(-1, CInt(utils.SearchLinear(New Integer() {1, 3, 5, 7, 9}, 4)))
        Assert.False(utils.IsAscending(New Integer() {1, 3, 2}))
    End Sub
End Class
