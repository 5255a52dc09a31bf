Namespace Cylaza.Sysatro.CAS.Core
    ''' <summary>
    ''' Carries one floor's name and code into HouseKeepingBLL.saveEditFloor.
    ''' </summary>
    Public Class FlorrMasterDto
        Public Property sFloorName As String
        Public Property sFlorCode As String
    End Class
End Namespace
