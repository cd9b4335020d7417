Imports System.Reflection

''' <summary>
''' Runs every public Shared Sub of the classes whose names end in "Tests", one after another on
''' this thread (Windows Forms needs that), and closes with "N passed, N failed". An argument
''' runs only the tests whose "Class.Method" name contains it.
''' </summary>
Public Module Runner

    Public Function Main(args As String()) As Integer
        Dim passed As Integer = 0, failed As Integer = 0
        For Each t As Type In GetType(Runner).Assembly.GetTypes().Where(Function(x) x.Name.EndsWith("Tests")).OrderBy(Function(x) x.Name)
            For Each m As MethodInfo In t.GetMethods(BindingFlags.Public Or BindingFlags.Static Or BindingFlags.DeclaredOnly).OrderBy(Function(x) x.MetadataToken)
                Dim name As String = t.Name & "." & m.Name
                If args.Length > 0 AndAlso Not name.Contains(args(0)) Then Continue For
                Try
                    m.Invoke(Nothing, Nothing)
                    passed += 1
                    Console.WriteLine("PASS " & name)
                Catch ex As TargetInvocationException
                    failed += 1
                    Console.WriteLine("FAIL " & name & ": " & ex.InnerException.ToString())
                End Try
            Next
        Next
        Console.WriteLine(passed & " passed, " & failed & " failed")
        Return If(failed = 0, 0, 1)
    End Function

End Module

''' <summary>The checks the tests make; each throws with what it saw.</summary>
Public Module Check

    Public Sub Equal(expected As Object, actual As Object, Optional what As String = "")
        If Not Object.Equals(expected, actual) Then
            Throw New Exception(what & " expected <" & If(expected, "Nothing").ToString() & "> but was <" & If(actual, "Nothing").ToString() & ">")
        End If
    End Sub

    Public Sub IsTrue(condition As Boolean, what As String)
        If Not condition Then Throw New Exception("not true: " & what)
    End Sub

    Public Function Throws(Of T As Exception)(action As Action) As T
        Try
            action()
        Catch ex As T
            Return ex
        End Try
        Throw New Exception("expected " & GetType(T).Name)
    End Function

End Module
