Namespace Cylaza.Sysatro.CAS.Domain

    ''' <summary>One house-keeping location, as the Location Master page saves or edits it.</summary>
    Public Class HK_LocationMasterDto
        Public Property LocCode As Integer
        Public Property LocDesc As String
        Public Property LocShortName As String
        Public Property LocStatus As String
        Public Property BuildingCode As String
        Public Property FloorCode As String
    End Class

End Namespace
