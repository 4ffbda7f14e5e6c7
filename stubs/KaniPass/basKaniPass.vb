' Stand-in for the outside start-up licence module: the fields frmMain_Load sets and reads.
' No key exists here; frmKaniPass always refuses a password.
Public Module basKaniPass
    Public intFreeDay As Integer
    Public strProductID1 As String = ""
    Public strProductID2 As String = ""
    Public intPassHoushiki As Integer
    Public strMemberHP As String = ""
    ' 1 licensed, 0 trial, -1 end the program.
    Public intUserComplet As Integer = -1
End Module
