''' <summary>
''' Stand-in for the phone's infrared beam program, \windows\beam.exe: this machine has no
''' infrared port, so the file is taken as a receiving device would take it, copied into the
''' folder \windows\inbox.
''' </summary>
Module Beam
    Function Main(ByVal args() As String) As Integer
        Dim strInbox As String = "\windows\inbox"
        Dim strName As String = args(0).Substring(args(0).LastIndexOfAny(New Char() {"\"c, "/"c}) + 1)
        IO.Directory.CreateDirectory(strInbox)
        IO.File.Copy(args(0), strInbox & "\" & strName, True)
        Return 0
    End Function
End Module
