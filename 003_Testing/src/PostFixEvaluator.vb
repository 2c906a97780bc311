' Evaluates a postfix token array with a stack of Doubles, popping operands for each operator and
' pushing the result. The stack is a field, so leftovers remain until Reset.
Imports System.Collections.Generic
Imports System.Math

Public Class PostFixEvaluator
    Private Data As New Stack(Of Double)
    Dim ctr As Integer = 0

    Public Function Evaluate(ByVal Expression() As String) As Double
        Dim x As Double = 0
        For ctr = 0 To Expression.Length - 1
            If Expression(ctr) = "^" Then
                ' The right operand is popped first, so "5 3 -" computes 5 - 3 = 2. The same order
                ' holds for ^ and /.
                x = Data.Pop
                Data.Push(Pow(Data.Pop, x))
            ElseIf Expression(ctr) = "+" Then
                Data.Push(Data.Pop + Data.Pop)
            ElseIf Expression(ctr) = "-" Then
                x = Data.Pop
                Data.Push(Data.Pop - x)
            ElseIf Expression(ctr) = "/" Then
                x = Data.Pop
                Data.Push(Data.Pop / x)
            ElseIf Expression(ctr) = "*" Then
                Data.Push(Data.Pop * Data.Pop)
            Else
                ' The string converts implicitly to Double, so non-numeric text throws here.
                Data.Push(Expression(ctr))
            End If
        Next

        Return Data.Pop
    End Function

    Public Sub Reset()
        Data.Clear()
    End Sub

End Class
