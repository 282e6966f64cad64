Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' Procedure requests of in-patients and the masters they name
    ''' </summary>
    Public Class IPProcRequestBLL

        ''' <summary>
        ''' Departments whose names begin with the text, as label (name) and value (code)
        ''' </summary>
        Public Function GetDepartment(ByVal prefixText As String) As Object
            Return GetLabelValues("SELECT dp_name, dp_code FROM department WHERE dp_name ILIKE @p0 || '%' ORDER BY 1", prefixText)
        End Function

    End Class

End Namespace
