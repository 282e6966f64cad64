Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' Doctors and the other staff of the hospital
    ''' </summary>
    Public Class DoctorBLL

        ''' <summary>
        ''' Staff whose names begin with the text: doctors (scriptCode "D"), nurses ("N") or both (any other code),
        ''' as label (name) and value (doctor code or nurse serial number)
        ''' </summary>
        Public Function GetStaff(ByVal prefixText As String, ByVal scriptCode As String) As Object
            Dim doctors As String = "SELECT do_name, do_code FROM doctor WHERE do_name ILIKE @p0 || '%'"
            Dim nurses As String = "SELECT nr_name, nr_slno FROM nurse WHERE nr_name ILIKE @p0 || '%'"
            Dim sql As String = If(scriptCode = "D", doctors, If(scriptCode = "N", nurses, doctors & " UNION ALL " & nurses))
            Return GetLabelValues(sql & " ORDER BY 1", prefixText)
        End Function

    End Class

End Namespace
