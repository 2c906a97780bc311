''' <summary>
''' Builds an arithmetic expression as text from button presses and evaluates it on demand. Each
''' digit, bracket and operator button appends one character to the shared MAKE string, and nothing
''' is checked while typing. Button17 passes that string through LineParser, InfixToPostfix and
''' PostFixEvaluator in that order. It shows the result or an error message in TextBox1, then clears
''' MAKE so the next expression starts empty.
''' </summary>
Public Class TheFutureCalculator
   
    ''' <summary>
    ''' Starts as Nothing, which VB string concatenation treats as empty, so a first press of
    ''' Button1 yields "1".
    ''' </summary>
    Dim MAKE As String

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        MAKE += "1"
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        MAKE += "2"
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        MAKE += "3"
    End Sub

    ''' <summary>
    ''' Button numbers do not follow the digits they add: Button6 adds "4", Button4 adds "6",
    ''' Button9 adds "7" and Button7 adds "9".
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        MAKE += "4"
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        MAKE += "5"
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        MAKE += "6"
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        MAKE += "7"
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        MAKE += "8"
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        MAKE += "9"
    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        MAKE += "("
    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        MAKE += ")"
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        MAKE += "+"
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        MAKE += "-"
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        MAKE += "*"
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        MAKE += "/"
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        MAKE += "0"
    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        ' Worked out as Main does, on new objects, so nothing is left over for the next expression.
        Dim Parser As New LineParser
        Try
            ' InsertWhiteSpace takes no argument and works on what the parser kept from this call,
            ' so this step must come first.
            Parser.StripWhiteSpace(MAKE)
            Parser.InsertWhiteSpace()
            ' Splitter is read only after both parser steps, and its tokens go to InfixToPostfix
            ' before PostFixEvaluator.
            TextBox1.Text = New PostFixEvaluator().Evaluate(New InfixToPostfix().Convert(Parser.Splitter))
        Catch Ex As Exception
            ' Any exception from parsing, converting or evaluating ends up here.
            TextBox1.Text = "You are typing an expression language i do not know of.."
        End Try
        ' Sits outside the Try, so MAKE is cleared after a failure as well as after a result.
        MAKE = ""
    End Sub

    ''' <summary>
    ''' Typing in TextBox1 never changes MAKE; only the buttons build the expression.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub
End Class
