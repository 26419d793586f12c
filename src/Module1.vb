''' <summary>
''' Settings and state shared by the forms: folders and list file, rpm and speed limits, tyre
''' circumference, and what Form_FolderSelect is picking for Form_Pref.
''' </summary>
Module Module1
    Public strListPath As String
    Public strListFile As String
    Public strDataPath As String
    Public strGearName() As String
    Public intShiftNe As Integer = 13800
    Public intCheckNe As Integer = 10000
    Public intMaxNe As Integer = 16000
    Public intMaxSpeed As Integer = 300
    Public sngTyreL As Single = 1.8
    Public blDispFileName As Boolean
    ' "Auto" while Form_Main fills the wanted-speed boxes itself.
    Public strFrom As String
    ' 1: list folder, 2: data folder.
    Public intPathMode As Integer
    Public strSelectedFolder As String
End Module
