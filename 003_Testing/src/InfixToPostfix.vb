' Converts a tokenized infix expression to postfix order with a shunting-yard pass. Numbers go
' straight to an output list, while operators and "(" wait on a stack until a ")" or a ranking
' from RankOf releases them. The stack and the list are fields that keep their contents between
' calls, so Reset must run before the next expression.
Imports System.Collections.Generic

Public Class InfixToPostfix
    Dim ctr As Integer
    Dim item As String
    Private OpStack As New Stack(Of String)
    Private OutList As New ArrayList

    Public Function Convert(ByVal Expression() As String) As String()
        For ctr = 0 To Expression.Length - 1
            ' Only the token's first character is tested here, so a signed token such as "-4"
            ' skips this branch and is caught by the numeric test in the last branch.
            If Char.IsNumber(Expression(ctr)) Then
                OutList.Add(Expression(ctr))
            ElseIf (Expression(ctr) = "(") Then
                OpStack.Push(Expression(ctr))
            ElseIf (Expression(ctr) = ")") Then
                ' If there is no matching "(", the stack empties and Peek throws
                ' InvalidOperationException.
                While OpStack.Peek <> "("
                    OutList.Add(OpStack.Pop())
                End While
                OpStack.Pop()
            ElseIf (Expression(ctr) = "^" Or Expression(ctr) = "+" Or Expression(ctr) = "-" Or Expression(ctr) = "*" Or Expression(ctr) = "/") AndAlso (OpStack.Count = 0) Then
                OpStack.Push(Expression(ctr))
            ElseIf (Expression(ctr) = "^" Or Expression(ctr) = "+" Or Expression(ctr) = "-" Or Expression(ctr) = "*" Or Expression(ctr) = "/") AndAlso (OpStack.Count > 0) Then
                If (RankOf(Expression(ctr)) > RankOf(OpStack.Peek)) Then
                    OpStack.Push(Expression(ctr))
                Else
                    ' Equal rank also pops, so every operator, ^ included, groups left to right.
                    ' "(" ranks 0 and is never popped here. For example, 3 + 4 * 2 gives 3 4 2 *
                    ' +.
                    While OpStack.Count > 0 AndAlso RankOf(Expression(ctr)) <= RankOf(OpStack.Peek)
                        OutList.Add(OpStack.Pop())
                    End While
                    OpStack.Push(Expression(ctr))
                End If
            ElseIf Expression(ctr) >= 0 Or Expression(ctr) < 0 Then
                OutList.Add(Expression(ctr))
            End If
        Next

        While Not OpStack.Count = 0
            OutList.Add(OpStack.Pop)
        End While
        Console.WriteLine("Converted to Postfix: ")
        For Each item In OutList
            Console.Write(item & " ")
        Next
        Console.WriteLine("")

        Return OutList.ToArray(GetType(String))
    End Function

    Public Function RankOf(ByVal Operand As String) As Integer
        If (Operand = "^") Then
            Return 3
        ElseIf ((Operand = "*") Or (Operand = "/")) Then
            Return 2
        ElseIf ((Operand = "+") Or (Operand = "-")) Then
            Return 1
        Else : Return 0
        End If
    End Function

    Public Sub Reset()
        OutList.Clear()
        OpStack.Clear()
    End Sub

End Class
