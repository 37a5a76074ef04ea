Namespace Cylaza.Sysatro.CAS.Core
    ''' <summary>
    ''' Reads and writes a doctor's Laser Hair Removal visits and the master lists; every method
    ''' goes through Query or NewCommand, so user values reach the SQL only as parameters.
    ''' </summary>
    Public Class DoctorBLL
        ' A visit is the doctor code, patient number, visit number and hospital code together.
        Private Const VisitKeys As String = "l.do_code = @p0 AND l.pt_no = @p1 AND l.visit_no = @p2 AND l.ho_code = @p3"

        ' The medicines that this doctor code's form asks about.
        Public Function GetPrevMedication(ByVal doCode As String) As DataTable
            ' The quoted alias keeps the column name "it_Code" in that case, because PostgreSQL
            ' folds unquoted names to lower case.
            Return Query("SELECT it_code AS ""it_Code"", itc_desc FROM doctor_medicine WHERE do_code = @p0 ORDER BY sl_no", doCode)
        End Function

        Public Function GetMedicineTaken(ByVal doCode As String, ByVal ptNo As String, ByVal visitNo As String, ByVal hoCode As String, ByVal mode As String) As DataTable
            ' VisitKeys uses @p0 to @p3, so the keys must be passed as doCode, ptNo, visitNo,
            ' hoCode; the join on opn_key means a visit with no saved form returns no rows.
            Return Query("SELECT m.it_code, m.med_taken, l.opn_key FROM laser_hair_removal l JOIN laser_medicine m ON m.opn_key = l.opn_key WHERE " & VisitKeys, doCode, ptNo, visitNo, hoCode)
        End Function

        Public Function GetLaserTreatmentDetails(ByVal doCode As String, ByVal ptNo As String, ByVal visitNo As String, ByVal hoCode As String, ByVal mode As String) As DataTable
            Return Query("SELECT l.opn_key, l.earlier_session, l.last_session, l.herpes_simplex, l.epilepsy, l.keloidal_tendancy, l.pregnent, l.abnormal_bleeding, l.psoriasis, l.diabetes FROM laser_hair_removal l WHERE " & VisitKeys, doCode, ptNo, visitNo, hoCode)
        End Function

        ' The visit's treatment rows in serial order, dates as dd/MM/yyyy.
        Public Function GetTreatmentDetails(ByVal doCode As String, ByVal ptNo As String, ByVal visitNo As String, ByVal hoCode As String, ByVal mode As String) As DataTable
            ' Area and side-effect names come through LEFT JOINs, so a row whose code has no
            ' master entry is still listed, with an empty name; to_char turns a tr_date of
            ' 2026-12-10 into 10/12/2026.
            Return Query("SELECT to_char(t.tr_date, 'DD/MM/YYYY') AS ""TrDate"", t.fluence AS ""Fluence"", t.pulse_width AS ""PulseWidth"", a.tr_name AS ""Treatmentarea"", t.tr_code AS ""TreatmentCode"", " &
                         "s.se_name AS ""SideEffect"", t.se_code AS ""SideEffectCode"", t.remark AS ""Remark"", l.opn_key FROM laser_hair_removal l JOIN laser_treatment t ON t.opn_key = l.opn_key " &
                         "LEFT JOIN treatment_area a ON a.tr_code = t.tr_code LEFT JOIN side_effect s ON s.se_code = t.se_code WHERE " & VisitKeys & " ORDER BY t.tr_slno", doCode, ptNo, visitNo, hoCode)
        End Function

        ' The entries of a master list ("TreatmentArea" or "SideEffect") whose names hold the text.
        Public Function GetMasterList(ByVal list As String, ByVal text As String) As DataTable
            Select Case list
                Case "TreatmentArea"
                    ' The % signs are added on the database side, so the text "ARM" matches
                    ' Forearms, Full Arms and Underarms in any case, and an empty text matches
                    ' every named entry.
                    Return Query("SELECT tr_code AS code, tr_name AS name FROM treatment_area WHERE tr_name ILIKE '%' || @p0 || '%' ORDER BY tr_name", text)
                Case "SideEffect"
                    Return Query("SELECT se_code AS code, se_name AS name FROM side_effect WHERE se_name ILIKE '%' || @p0 || '%' ORDER BY se_name", text)
            End Select
            ' Any other list name, Nothing included, gives an empty table rather than an error,
            ' which the handler serialises as [].
            Return New DataTable
        End Function

        ' Replaces the visit's form, medicine marks and treatment rows in one transaction.
        Public Function SaveLaserHairRemoval(ByVal dto As LaserHairRemovalDto) As Boolean
            ' One connection and one transaction carry every statement, so the delete and all
            ' inserts commit together or not at all.
            Using connection As NpgsqlConnection = Connect(), transaction As NpgsqlTransaction = connection.BeginTransaction()
                Try
                    ' Removes the visit's earlier form first; dto.mhcode fills the hospital code
                    ' @p3.
                    NewCommand(connection, transaction, "DELETE FROM laser_hair_removal l WHERE " & VisitKeys, dto.docode, dto.ptno, dto.visitno, dto.mhcode).ExecuteNonQuery()
                    ' RETURNING opn_key hands back the new form's key, which ExecuteScalar reads
                    ' and which ties every medicine and treatment row below to this form.
                    Dim opnKey As Object = NewCommand(connection, transaction, "INSERT INTO laser_hair_removal (do_code, pt_no, visit_no, ho_code, ip_op, visit_date, earlier_session, last_session, herpes_simplex, " &
                        "epilepsy, keloidal_tendancy, pregnent, abnormal_bleeding, psoriasis, diabetes, user_code) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13, @p14, @p15) RETURNING opn_key",
                        dto.docode, dto.ptno, dto.visitno, dto.mhcode, dto.ipopstatus, dto.visitdate, dto.EarlierSession, dto.LastSession, dto.HerpesSimplex,
                        dto.Epilepsy, dto.KeloidalTendency, dto.pregnancy, dto.BleedingAbnormality, dto.psoriasis, dto.diabetes, dto.usercode).ExecuteScalar()
                    For Each medication As MedicationDetails In dto.ListMedication
                        NewCommand(connection, transaction, "INSERT INTO laser_medicine (opn_key, it_code, med_desc, med_taken) VALUES (@p0, @p1, @p2, @p3)",
                            opnKey, medication.itcode, medication.meddesc, medication.medmark).ExecuteNonQuery()
                    Next
                    For Each treatment As TreatmentDetails In dto.ListTreatment
                        NewCommand(connection, transaction, "INSERT INTO laser_treatment (opn_key, tr_slno, tr_date, fluence, pulse_width, tr_code, se_code, remark) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7)",
                            opnKey, treatment.TrSlno, treatment.Trdate, treatment.TrFluence, treatment.Pulse, treatment.Trcode, treatment.teSideEffect, treatment.Remarks).ExecuteNonQuery()
                    Next
                    ' Commit runs only after every insert has succeeded; an exception before it
                    ' goes to the Catch.
                    transaction.Commit()
                    Return True
                Catch ex As Exception
                    ' Rolling back also undoes the delete, so a failed save leaves the visit's
                    ' earlier form in place; the caller learns of the failure only through False
                    ' and the log entry.
                    transaction.Rollback()
                    Dim genFn As New GenFunction
                    genFn.AddToLogFile("Method : SaveLaserHairRemoval , Exception: " & ex.Message, ex, "", "")
                    Return False
                End Try
            End Using
        End Function
    End Class
End Namespace
