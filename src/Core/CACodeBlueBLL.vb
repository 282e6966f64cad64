Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' Code blue calls of a patient visit and the staff who attended them
    ''' </summary>
    Public Class CACodeBlueBLL

        ''' <summary>
        ''' Stores a new call under a new request number, or the changes of an edited call, with its staff rows
        ''' in one transaction: True when stored, False (and nothing stored) on failure
        ''' </summary>
        Public Function SaveCodeBlueCall(ByVal codeBlue As CACodeBlueDto, ByVal details As List(Of CACodeBlueDetDto)) As Boolean
            ' Both the connection and the transaction are disposed when the Using ends. Disposing
            ' an Npgsql transaction that was never committed rolls it back, so a failure at any
            ' step leaves neither the call nor any of its staff rows stored.
            Using con As NpgsqlConnection = OpenConnection(), tran As NpgsqlTransaction = con.BeginTransaction()
                Try
                    ' A new call takes its request number from the sequence cacodeblue_no, cast to
                    ' text to fit the string property. An edited call keeps the number it was
                    ' loaded with. PostgreSQL does not roll back a sequence, so a failed save
                    ' still uses up a number, and codeBlue keeps that number even when False is
                    ' returned.
                    If Not codeBlue.IsEdited Then
                        codeBlue.CBC_SLNO = NewCommand(con, "SELECT nextval('cacodeblue_no')::text").ExecuteScalar()
                    End If
                    ' The positions of this array become @p0..@p8 through NewCommand. The UPDATE
                    ' reads only @p0..@p6, so an edit never changes pt_no or vsc_slno; the insert
                    ' alone sets them.
                    Dim values() As Object = {codeBlue.CBC_SLNO, codeBlue.DO_CODE, codeBlue.CBC_CALLEDPERSON, codeBlue.CBD_CALLEDDATE,
                                              codeBlue.CBC_CALLEDREASON, codeBlue.UserCode, codeBlue.MultiHospitalCode, codeBlue.PT_NO, codeBlue.VSC_SLNO}
                    If codeBlue.IsEdited Then
                        ' The call's row is found by its request number in @p0. An edit rewrites
                        ' the called person, time, reason, user and hospital code.
                        NewCommand(con, "UPDATE cacodeblue SET do_code = @p1, cbc_calledperson = @p2, cbd_calleddate = @p3, cbc_calledreason = @p4, " &
                                   "us_code = @p5, ho_code = @p6 WHERE cbc_slno = @p0", values).ExecuteNonQuery()
                    Else
                        NewCommand(con, "INSERT INTO cacodeblue (cbc_slno, do_code, cbc_calledperson, cbd_calleddate, cbc_calledreason, us_code, ho_code, pt_no, vsc_slno) " &
                                   "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8)", values).ExecuteNonQuery()
                    End If

                    ' Each staff row gets at most one statement, chosen by its flags in this
                    ' order. A saved row that is neither removed nor edited is left as stored.
                    For Each row As CACodeBlueDetDto In details
                        ' Every row is keyed by the call's number in @p0, not by row.CBC_SLNO.
                        ' That lets rows of a call inserted in this same transaction join it.
                        values = {codeBlue.CBC_SLNO, row.CBN_ORDER, row.DP_CODE, row.CBC_ATTENDTYPE, row.CBC_ATTENDDOCODE,
                                  row.CBC_ATTENDNRSLNO, row.CBC_ATTENDPERSON, row.CBD_ATTENDTIME}
                        ' When IsSaved is False the row is inserted, whatever IsRemoved and
                        ' IsEdited say, and @p1 is not used. For example, with stored orders 1 and
                        ' 2 a new row gets 3, even when the page shows it in place 2.
                        If Not row.IsSaved Then
                            ' a new row follows the call's rows: the page numbers rows by place, which a removed row's number may already hold
                            NewCommand(con, "INSERT INTO cacodebluedet (cbc_slno, cbn_order, dp_code, cbc_attendtype, cbc_attenddocode, cbc_attendnrslno, " &
                                       "cbc_attendperson, cbd_attendtime) VALUES (@p0, (SELECT coalesce(max(cbn_order), 0) + 1 FROM cacodebluedet " &
                                       "WHERE cbc_slno = @p0), @p2, @p3, @p4, @p5, @p6, @p7)", values).ExecuteNonQuery()
                        ElseIf row.IsRemoved Then
                            ' The delete keys on CBN_ORDER, the stored cbn_order loaded by
                            ' GetCodeBlueDataByCodeBlueSlNo. It is not the row's place in the
                            ' list, which can differ once rows have been removed.
                            NewCommand(con, "DELETE FROM cacodebluedet WHERE cbc_slno = @p0 AND cbn_order = @p1", values).ExecuteNonQuery()
                        ElseIf row.IsEdited Then
                            ' An edit keeps the row's stored order. Only its department, type,
                            ' staff and arrival time change.
                            NewCommand(con, "UPDATE cacodebluedet SET dp_code = @p2, cbc_attendtype = @p3, cbc_attenddocode = @p4, cbc_attendnrslno = @p5, " &
                                       "cbc_attendperson = @p6, cbd_attendtime = @p7 WHERE cbc_slno = @p0 AND cbn_order = @p1", values).ExecuteNonQuery()
                        End If
                    Next
                    ' The commit comes only after the call and every staff row have been written.
                    ' An exception anywhere earlier jumps to the Catch without it.
                    tran.Commit()
                    Return True
                Catch ex As Exception
                    ' The exception is logged with its message and is not rethrown, so the caller
                    ' learns of the failure only from the False result.
                    Call New GenFunction().AddToLogFile("Method : SaveCodeBlueCall , Exception: " & ex.Message, ex)
                    ' Returning from inside the Using disposes the uncommitted transaction, which
                    ' rolls back whatever this call had already written.
                    Return False
                End Try
            End Using
        End Function

        ''' <summary>
        ''' The calls of one patient visit, newest first
        ''' </summary>
        Public Function GetCodeBlueDataByPatientNoandVscSlNo(ByVal ptNo As String, ByVal visitNo As String) As DataTable
            ' row_number over cbd_calleddate DESC gives Slno 1 to the newest call, and ORDER BY 1
            ' sorts on that number, so the list runs newest first. The quoted aliases keep their
            ' capitals, which PostgreSQL would otherwise fold to lower case.
            Return GetTable("SELECT row_number() OVER (ORDER BY cbd_calleddate DESC) AS ""Slno"", cbc_slno AS ""CBC_SLNO"", " &
                            "cbc_calledperson AS ""CBC_CALLEDPERSON"", cbd_calleddate AS ""CBD_CALLEDDATE"", cbc_calledreason AS ""CBC_CALLEDREASON"" " &
                            "FROM cacodeblue WHERE pt_no = @p0 AND vsc_slno = @p1 ORDER BY 1", ptNo, visitNo)
        End Function

        ''' <summary>
        ''' The staff rows of one call, in their order, as saved rows of the page's staff list
        ''' </summary>
        Public Function GetCodeBlueDataByCodeBlueSlNo(ByVal codeBlueNo As String) As DataTable
            ' SlNo and ItemSlno number the rows 1..n by cbn_order with no gaps, while CBN_ORDER
            ' keeps the stored order that SaveCodeBlueCall deletes and updates by. For example,
            ' stored orders 2 and 3 show as places 1 and 2. StaffName takes the doctor's name,
            ' else the nurse's, else the typed name; the LEFT JOINs keep rows that match neither.
            ' The constants Saved 1, Removed 0 and Edited 0 make each loaded row one that a save
            ' leaves alone until the page flags it.
            Return GetTable("SELECT row_number() OVER (ORDER BY d.cbn_order) AS ""SlNo"", d.cbc_slno AS ""CBC_SLNO"", d.cbn_order AS ""CBN_ORDER"", " &
                            "p.dp_name AS ""Department"", d.dp_code AS ""DP_CODE"", d.cbc_attendtype AS ""CBC_ATTENDTYPE"", d.cbc_attenddocode AS ""CBC_ATTENDDOCODE"", " &
                            "coalesce(doc.do_name, nur.nr_name, d.cbc_attendperson) AS ""StaffName"", d.cbc_attenddocode || d.cbc_attendnrslno AS ""StaffCode"", " &
                            "d.cbc_attendnrslno AS ""CBC_ATTENDNRSLNO"", d.cbd_attendtime AS ""CBD_ATTENDTIME"", to_char(d.cbd_attendtime, 'HH12:MI AM') AS ""AttendTime"", " &
                            "d.cbc_attendperson AS ""CBC_ATTENDPERSON"", 0 AS ""Removed"", 1 AS ""Saved"", 0 AS ""Edited"", " &
                            "row_number() OVER (ORDER BY d.cbn_order) AS ""ItemSlno"", doc.do_name AS ""doctorName"", nur.nr_name AS ""NurseName"" " &
                            "FROM cacodebluedet d LEFT JOIN department p ON p.dp_code = d.dp_code LEFT JOIN doctor doc ON doc.do_code = d.cbc_attenddocode " &
                            "LEFT JOIN nurse nur ON nur.nr_slno = d.cbc_attendnrslno WHERE d.cbc_slno = @p0 ORDER BY d.cbn_order", codeBlueNo)
        End Function

    End Class

End Namespace
