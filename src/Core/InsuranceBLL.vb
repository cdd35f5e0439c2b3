Imports Cylaza.Mediware.CAS.Domain
Imports Mono.Data.Sqlite

Namespace Cylaza.Mediware.CAS.Core

    Public Class InsuranceBLL

        Public Function GetHospitalMarking() As DataTable
            Return Fill("SELECT ProcMarking FROM Hospital ORDER BY HospitalId")
        End Function

        ''' <summary>
        ''' The receipts not yet finally settled, with the totals of the bills each settles; only
        ''' the receipt numbered BatchNo when it is given.
        ''' </summary>
        Public Function GetFInalSettlementData(ByVal BatchNo As String) As DataTable
            Return Fill("SELECT r.Rcc_Slno, ROW_NUMBER() OVER (ORDER BY r.Rcc_Slno) AS Slno, r.Rc_No, r.Cuc_Name," &
                        " COUNT(b.Rcn_Slno) AS InvCount, r.Chqamt, TOTAL(b.Rcn_Amount) AS Rcn_Amount," &
                        " TOTAL(b.Rcn_Etcamt) AS Rcn_Etcamt, r.Rcd_Date" &
                        " FROM Receipt r LEFT JOIN ReceiptBill b ON b.Rcc_Slno = r.Rcc_Slno" &
                        " WHERE r.Final_Status = 0 AND (@p0 = '' OR r.Rc_No = @p0)" &
                        " GROUP BY r.Rcc_Slno ORDER BY r.Rcc_Slno", BatchNo)
        End Function

        ''' <summary>
        ''' Stores every receipt in dto as finally settled, all or none: a receipt settled meanwhile
        ''' (by another user's save) fails the save. Returns "Success", or the error's message.
        ''' </summary>
        Public Function SaveFinalStatement(ByVal dto As FinalSettlementDto) As String
            Try
                Using con As SqliteConnection = Connect(), tran As SqliteTransaction = con.BeginTransaction()
                    For i As Integer = 0 To dto.rccslno.Count - 1
                        Using cmd As New SqliteCommand("UPDATE Receipt SET Final_Status = 1, Refund_Amt = @refund, Final_Remarks = @remarks," &
                                                       " Final_User = @user, Marking = @marking WHERE Rcc_Slno = @rccslno AND Final_Status = 0", con, tran)
                            cmd.Parameters.AddWithValue("@refund", Val(dto.RefundAmt(i)))
                            cmd.Parameters.AddWithValue("@remarks", dto.Remarks(i))
                            cmd.Parameters.AddWithValue("@user", dto.Sessionid(i))
                            cmd.Parameters.AddWithValue("@marking", dto.marking(i))
                            cmd.Parameters.AddWithValue("@rccslno", dto.rccslno(i))
                            If cmd.ExecuteNonQuery() = 0 Then Throw New InvalidOperationException("A selected receipt is already settled.")
                        End Using
                    Next
                    tran.Commit()
                End Using
                Return "Success"
            Catch ex As Exception
                Return ex.Message
            End Try
        End Function

    End Class

End Namespace
