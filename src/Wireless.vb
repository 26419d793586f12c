''' <summary>
''' Starts another program, as the phone's CreateProcess did.
''' </summary>
Public Class Wireless
    ''' <summary>
    ''' Starts strProgram with strArgument as its one argument, quoted so that a path stays whole.
    ''' Answers whether the program started.
    ''' </summary>
    Public Shared Function CreateProc(ByVal strProgram As String, ByVal strArgument As String, ByVal objInfo As Object) As Boolean
        Try
            Return Process.Start(strProgram, """" & strArgument & """") IsNot Nothing
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
