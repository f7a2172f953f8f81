' Values of the signed-in session that outlive frmMain1: check_user fills them.
Module modGlobals
    Public Userdata As New DataSet
    Public Mitarbeiternr As Integer
    Public tgnummer As String
End Module
