' Builds a linked list of students, inserts one after a node found by value, prints the names in
' list order, then prints names kept in an ArrayList.
Imports System
Imports System.Collections.Generic
Imports System.Collections

Class Student
    Public Name As String
    Public Section As String
    Public Grade As Double
End Class

Module Module1

    Sub Main()
        Dim LL As New LinkedList(Of Student)()
        Dim Student As New Student()
        Student.Name = "Tom"
        LL.AddFirst(Student)

        Student = New Student()
        Student.Name = "Ben"
        ' Holds the Ben student itself, not a list node; Find later matches it by reference
        ' because Student does not override Equals.
        Dim secondNode = Student
        LL.AddLast(Student)
        Student = New Student()
        Student.Name = "Max"
        LL.AddLast(Student)


        Student = New Student()
        Student.Name = "Ana"
        ' Inserting after Ben yields the printed order Tom, Ben, Ana, Max.
        LL.AddAfter(LL.Find(secondNode), Student)

        For Each tStudent In LL
            Console.WriteLine(tStudent.Name)

        Next
        Console.WriteLine("-----")
        Dim tempstackarray As New ArrayList()

        Student = New Student()
        Student.Name = "Mia"
        tempstackarray.Add(Student)

        Student = New Student()
        Student.Name = "Eva"
        tempstackarray.Add(Student)

        Student = New Student()
        Student.Name = "Zoe"
        tempstackarray.Add(Student)

        For Each tStudent As Student In tempstackarray
            Console.WriteLine(tStudent.Name)

        Next
        Console.WriteLine("S P O N G E B O B")

        ' Waits for Enter so the console output stays visible.
        Console.ReadLine()

    End Sub

End Module
