''' <summary>
''' Runs a console loop that passes each line through LineParser, InfixToPostfix and
''' PostFixEvaluator in turn, printing each stage and the result. The three objects are created once
''' and reused. The loop stops on "exit" or at end of input.
''' </summary>
Module Main

    Public Sub Main()

        Dim Parser As New LineParser
        Dim convert As New InfixToPostfix
        Dim Evaluator As New PostFixEvaluator
        Dim okie As Boolean = True

        Console.WriteLine("Jane Doe & Richard Roe 's Infix-Postfix Program")
        Console.WriteLine()

        While okie = True
            Dim input As String
            Console.WriteLine()
            Console.WriteLine("Enter expression or type 'exit' to terminate program")
            input = Console.ReadLine
            ' ReadLine returns Nothing at end of input, which ends the loop.
            If input Is Nothing Then Exit While
            Try
                If input <> "exit" Then
                    Parser.StripWhiteSpace(input)
                    Console.WriteLine(Parser.OutFxn)
                    Parser.InsertWhiteSpace()
                    Console.WriteLine(Parser.FinalFxn)
                    Try
                        Console.WriteLine(Evaluator.Evaluate(convert.Convert(Parser.Splitter)))
                    Catch Ex As Exception
                        Console.WriteLine("Variables you entered are not yet initialized")
                        Console.WriteLine("You are typing an expression language i do not know of..")
                        Console.WriteLine("Please enter an expression i understand and don't abuse the OPERANDS!!!")
                    End Try
                    ' All three objects keep state between expressions; these run after the inner
                    ' catch too, and the outer Catch starts a new parser instead.
                    Evaluator.Reset()
                    convert.Reset()
                    Parser.Reset()
                ElseIf input = "exit" Then
                    Console.WriteLine("Thank you for using our Infix-Postfix program")
                    Console.Beep()
                    Console.Beep()
                    Console.Beep()
                    okie = False
                End If
            Catch ex As Exception
                Console.WriteLine("Wala namang ininput")
                Parser = New LineParser
            End Try
        End While


    End Sub

End Module
