''' <summary>
''' Rebuilds an input line as space-separated tokens. StripWhiteSpace drops all whitespace into Out
''' and Chars, InsertWhiteSpace walks Chars to write Final with one space between tokens, and
''' Splitter cuts Final at those spaces. The calls must run in that order. Out and Final grow by
''' appending, so Reset must clear them before the next line.
''' </summary>
Public Class LineParser
    Private Out, Final As String
    Private C As Char = Chr(Nothing)
    Private Chars() As Char
    Private ctr, x As Integer
    Private Infix() As String
    Dim item As String

    Sub New()
        ctr = 0
        x = 0
        Out = ""
        Final = ""
    End Sub

    Public Function StripWhiteSpace(ByVal Temp As String) As Char()
        For Each C In Temp
            If Not Char.IsWhiteSpace(C) Then
                Out = Out & C
            End If
        Next
        Chars = Out.ToCharArray
        Return Chars
    End Function

    Public Function InsertWhiteSpace() As String
        ' A leading minus before a digit stays attached as a sign.
        If (Chars(0) = "-") AndAlso Chars.Length > 1 AndAlso Char.IsDigit(Chars(1)) Then
            Final = Final & "-" & Chars(1)
            x = 2
        Else
            Final = Final & Chars(0)
            x = 1
        End If

        For ctr = x To Chars.Length - 1
            ' A digit after a "-" that was not taken as a sign starts a new token, so "12-3"
            ' becomes "12 - 3".
            If (Chars(ctr - 1) = "-") And (Char.IsDigit(Chars(ctr))) Then
                Final = Final & " " & Chars(ctr)
            ElseIf Char.IsDigit(Chars(ctr)) And Char.IsDigit(Chars(ctr - 1)) Then
                Final = Final & Chars(ctr)
            ElseIf Chars(ctr) = "." Then
                Final = Final & "."
            ElseIf (Chars(ctr - 1) = ".") And Char.IsDigit(Chars(ctr)) Then
                Final = Final & Chars(ctr)
            ElseIf ((Chars(ctr) = "-") And (Not Char.IsDigit(Chars(ctr - 1)))) AndAlso ctr < Chars.Length - 1 AndAlso (Char.IsDigit(Chars(ctr + 1))) AndAlso (Not Chars(ctr - 1) = ")") Then
                Final = Final & " " & "-" & Chars(ctr + 1)
                ctr += 1
            ElseIf ((Chars(ctr) = "+") And (Not Char.IsDigit(Chars(ctr - 1)))) AndAlso ctr < Chars.Length - 1 AndAlso (Char.IsDigit(Chars(ctr + 1))) AndAlso (Not Chars(ctr - 1) = ")") Then
                Final = Final & " " & "+" & Chars(ctr + 1)
                ctr += 1
            ElseIf (Not (Char.IsDigit(Chars(ctr))) And Not (Char.IsDigit(Chars(ctr - 1))) And (Not Chars(ctr - 1) = "-")) Then
                Final = Final & " " & Chars(ctr)
            ElseIf Not (Char.IsDigit(Chars(ctr))) Then
                Final = Final & " " & Chars(ctr)
            Else
                Final = Final & " " & Chars(ctr)
            End If
        Next

        Return Final
    End Function

    Public Function Splitter() As String()
        ' Final never starts or ends with a space and never holds two in a row, so each piece is
        ' one token.
        Infix = Final.Split(" ")
        Return Infix
    End Function


    Public Function OutFxn() As String
        Return Out
    End Function

    Public Function FinalFxn() As String
        Return Final
    End Function

    Public Function CharsFxn() As Char()
        Return Chars
    End Function

    Public Sub Reset()
        Final = ""
        Out = ""

        For Each item In Chars
            item = ""
        Next

        For Each item In Infix
            item = ""
        Next
    End Sub
End Class
