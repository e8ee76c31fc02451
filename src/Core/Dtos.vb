Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' Built by HospitalBLL.Retrieve, one per hospital row, with the address lines and login
    ''' validity read from columns address1 to address4 and login_validity_interval.
    ''' </summary>
    Public Class HospitalDto
        Public Property HospitalName As String
        Public Property HospitalAddress1 As String
        Public Property HospitalAddress2 As String
        Public Property HospitalAddress3 As String
        Public Property HospitalAddress4 As String
        Public Property CentralHospital As Boolean
        Public Property UserLoginValidityIntervel As Integer
    End Class

    ''' <summary>
    ''' Holds only the flag, which SettingsBLL reads from the first hospital by ho_code.
    ''' </summary>
    Public Class HospitalSettingsDto
        Public Property CentralHospital As Boolean
    End Class

    Public Class DoctorDto
        Public Property DocName As String
    End Class

    Public Class DoctorSettingsDto
    End Class

    Public Class SpecialityDto
    End Class

End Namespace
