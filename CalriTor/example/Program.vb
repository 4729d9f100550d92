Module Program

    ''' <summary>
    ''' Prints BriteroMath.Evaluate (radians) for each expression given on the command line.
    ''' </summary>
    Sub Main(ByVal args() As String)
        For Each expression As String In args
            Console.WriteLine(expression & " = " & CalriTor.BriteroMath.Evaluate(expression))
        Next
    End Sub

End Module
