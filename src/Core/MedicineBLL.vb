Imports Npgsql

Namespace Cylaza.Mediware.CAS.Core

    Public Class MedicineBLL

        ''' <summary>
        ''' The medicine categories by description: all of them for "", else the one with that code.
        ''' </summary>
        Public Function GetMedCategory(ByVal code As String) As DataTable
            Return DataAccess.GetDataTable("SELECT medcatcode, medcatdesc FROM med_category WHERE @code = '' OR medcatcode = @code ORDER BY medcatdesc",
                                           New NpgsqlParameter("code", code))
        End Function

    End Class

End Namespace
