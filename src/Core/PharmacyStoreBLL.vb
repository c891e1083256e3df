Imports System.Text.RegularExpressions
Imports Cylaza.Mediware.CAS.Domain
Imports Npgsql
Imports NpgsqlTypes

Namespace Cylaza.Mediware.CAS.Core

    Public Class PharmacyStoreBLL

        ''' <summary>
        ''' The quotation lines with everything the selection page shows of them. netfigure is the
        ''' net cost of one unit received: the rate less its discount, plus its tax, spread over
        ''' the quantity and the free quantity, to six decimals.
        ''' </summary>
        Private Const LinesQuery As String =
            "SELECT c.mcc_alias, g.cmc_desc, g.cm_code, i.itc_desc, l.quc_slno, l.itc_slno," &
            " q.su_code, s.suc_name, q.quc_mfcode, qm.mfc_desc, im.mfc_desc AS manufitems," &
            " l.qun_qty, l.qun_freeqty, l.qun_rate, t.txc_desc, l.qun_taxper, l.qun_disper," &
            " ROUND(l.qun_rate * (1 - l.qun_disper / 100) * (1 + l.qun_taxper / 100) * l.qun_qty / NULLIF(l.qun_qty + l.qun_freeqty, 0), 6) AS netfigure" &
            " FROM quotation_line l" &
            " JOIN quotation q ON q.quc_slno = l.quc_slno" &
            " JOIN item i ON i.itc_slno = l.itc_slno" &
            " JOIN generic g ON g.cm_code = i.cm_code" &
            " JOIN med_category c ON c.medcatcode = g.medcatcode" &
            " LEFT JOIN supplier s ON s.su_code = q.su_code" &
            " LEFT JOIN manufacturer qm ON qm.mfc_code = q.quc_mfcode" &
            " LEFT JOIN manufacturer im ON im.mfc_code = i.mfc_code" &
            " LEFT JOIN tax t ON t.txc_code = l.txc_code" &
            " WHERE q.quc_date BETWEEN @fromdate AND @todate" &
            " AND NOT EXISTS (SELECT 1 FROM selection_level sl WHERE sl.quc_slno = l.quc_slno AND sl.itc_slno = l.itc_slno AND sl.quc_level = @level)" &
            " AND (@previous = '' OR EXISTS (SELECT 1 FROM selection_level sl WHERE sl.quc_slno = l.quc_slno AND sl.itc_slno = l.itc_slno AND sl.quc_level = @previous AND sl.quc_active = 'Y'))"

        Private Const LinesOrder As String = " ORDER BY c.medcatdesc, g.cmc_desc, netfigure, l.quc_slno"

        ''' <summary>
        ''' The generics by description: all of them for "", else the one with that code.
        ''' </summary>
        Public Function GetGeneric(ByVal code As String) As DataTable
            Return DataAccess.GetDataTable("SELECT cm_code, cmc_desc FROM generic WHERE @code = '' OR cm_code = @code ORDER BY cmc_desc",
                                           New NpgsqlParameter("code", code))
        End Function

        Public Function GetGenericDetails(ByVal code As String) As DataTable
            Return GetGeneric(code)
        End Function

        ''' <summary>
        ''' The lines dated fromDate to toDate, of the given generics, that wait for this level: at
        ''' L1 the lines no level has saved, later the lines the level before kept.
        ''' </summary>
        Public Function GetSelectionProcessLevels(ByVal fromDate As Date, ByVal toDate As Date, ByVal level As String, ByVal genericCount As Integer, ByVal genericCodes As String) As DataTable
            Return DataAccess.GetDataTable(LinesQuery & " AND g.cm_code = ANY(@generics)" & LinesOrder,
                                           LevelParameters(fromDate, toDate, level).Concat({CodesParameter("generics", genericCodes)}).ToArray())
        End Function

        ''' <summary>
        ''' The lines waiting for Level Four whose generic is in one of the categories and, when
        ''' genericCount is above 0, among the given generics.
        ''' </summary>
        Public Function GetLevel4sel(ByVal genericCount As Integer, ByVal genericCodes As String, ByVal categoryCodes As String, ByVal fromDate As Date, ByVal toDate As Date) As DataTable
            Return DataAccess.GetDataTable(LinesQuery & " AND g.medcatcode = ANY(@categories) AND (@genericcount = 0 OR g.cm_code = ANY(@generics))" & LinesOrder,
                                           LevelParameters(fromDate, toDate, "L4").Concat({CodesParameter("categories", categoryCodes),
                                                                                          CodesParameter("generics", genericCodes),
                                                                                          New NpgsqlParameter("genericcount", genericCount)}).ToArray())
        End Function

        ''' <summary>
        ''' Stores, in one transaction, what this level did with each line. Returns True when
        ''' every line was stored, False when a line is not found (nothing is stored then), and
        ''' the database's message when it refuses the save.
        ''' </summary>
        Public Function SaveSelectionProcessLevels(ByVal items As List(Of SelectionProcessLevelsDTO), ByVal userCode As String, ByVal level As String) As Object
            Using con As NpgsqlConnection = DataAccess.OpenConnection()
                Using tran As NpgsqlTransaction = con.BeginTransaction()
                    Try
                        For Each line As SelectionProcessLevelsDTO In items
                            Using cmd As New NpgsqlCommand("INSERT INTO selection_level (quc_slno, itc_slno, quc_level, quc_active, quc_rejucted, quc_remarks, quc_itemseltype, quc_user, quc_time)" &
                                                           " SELECT quc_slno, itc_slno, @level, @active, @rejucted, @remarks, @seltype, @user, now() FROM quotation_line" &
                                                           " WHERE quc_slno = @qucslno AND itc_slno = @itcslno", con, tran)
                                cmd.Parameters.AddWithValue("level", level)
                                cmd.Parameters.AddWithValue("active", line.QucActive)
                                cmd.Parameters.AddWithValue("rejucted", line.QucRejucted)
                                cmd.Parameters.AddWithValue("remarks", line.QucRemarks)
                                cmd.Parameters.AddWithValue("seltype", line.QucItemseltype)
                                cmd.Parameters.AddWithValue("user", userCode)
                                cmd.Parameters.AddWithValue("qucslno", line.QucSlNo)
                                cmd.Parameters.AddWithValue("itcslno", line.ItcSlNo)
                                If cmd.ExecuteNonQuery() = 0 Then
                                    tran.Rollback()
                                    Return False
                                End If
                            End Using
                        Next
                        tran.Commit()
                        Return True
                    Catch ex As PostgresException
                        Return ex.MessageText
                    End Try
                End Using
            End Using
        End Function

        ''' <summary>
        ''' One row with HON_DECIMAL, how many decimals rates show.
        ''' </summary>
        Public Function GetInventorySettingsForHospital() As DataTable
            Return DataAccess.GetDataTable("SELECT hon_decimal FROM hospital_settings")
        End Function

        ''' <summary>
        ''' The store's row with PSN_GRNQTYDECIMAL, how many decimals quantities show.
        ''' </summary>
        Public Function GetStoreParams(ByVal storeCounter As Object) As DataTable
            Return DataAccess.GetDataTable("SELECT psn_storecounter, psn_grnqtydecimal FROM store_params WHERE psn_storecounter = @counter",
                                           New NpgsqlParameter("counter", Convert.ToString(storeCounter)))
        End Function

        Private Shared Function LevelParameters(ByVal fromDate As Date, ByVal toDate As Date, ByVal level As String) As NpgsqlParameter()
            Dim number As Integer = CInt(level.Substring(1))
            Return {New NpgsqlParameter("fromdate", NpgsqlDbType.Date) With {.Value = fromDate},
                    New NpgsqlParameter("todate", NpgsqlDbType.Date) With {.Value = toDate},
                    New NpgsqlParameter("level", level),
                    New NpgsqlParameter("previous", If(number > 1, "L" & (number - 1), ""))}
        End Function

        ''' <summary>
        ''' The page hands codes over quoted and comma-separated, quotes doubled: 'G1','G2'.
        ''' </summary>
        Private Shared Function CodesParameter(ByVal name As String, ByVal codes As String) As NpgsqlParameter
            Dim values As String() = (From m As Match In Regex.Matches(codes, "'((?:[^']|'')*)'") Select m.Groups(1).Value.Replace("''", "'")).ToArray()
            Return New NpgsqlParameter(name, NpgsqlDbType.Array Or NpgsqlDbType.Varchar) With {.Value = values}
        End Function

    End Class

End Namespace
