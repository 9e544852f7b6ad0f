Imports Cylaza.Sysatro.CAS.Domain
Imports Npgsql

Namespace Cylaza.Sysatro.CAS.Core
    Public Class LabResultBLL
        ''' <summary>
        ''' Billed tests of the lab that go to outside labs, billed between the two dates; type "U"
        ''' keeps those not yet delivered. Patient no and bill no narrow the list when given.
        ''' </summary>
        Public Function GetOutSideTestDeliery(ByVal lbCode As String, ByVal fromDate As Date, ByVal toDate As Date, ByVal type As String, ByVal ptNo As String, ByVal billNo As String, ByVal n As Integer) As DataTable
            Return DataAccess.GetTable(
                "SELECT b.bm_no, t.bmc_slno, b.bmd_date, b.pt_no, p.ptc_ptname, date_part('year', age(b.bmd_date, p.ptd_dob))::integer AS age," &
                " g.pgc_desc AS proceduregroup, pr.pdc_desc AS ""mainProcedure"", sp.pdc_desc AS ""SubProcedure"", b.bmc_category AS ""BillCategory""," &
                " t.bmn_netamt, t.pd_code, t.tsc_pdcodesub AS ""TSC_PDCODESUB"", ol.lbc_sccode AS ""Lbc_Sccode"", b.bmc_ipop AS ""Ipop""," &
                " b.rc_code AS ""Rc_Code"", t.bmc_cacr AS ""Bmc_Cacr"", pr.pdc_outlbcode AS ""PDC_OUTLBCODE"", pr.pg_code AS ""PG_CODE""" &
                " FROM bill_test t JOIN bill b ON b.bm_no = t.bm_no JOIN patient p ON p.pt_no = b.pt_no" &
                " JOIN procedure pr ON pr.pd_code = t.pd_code JOIN procedure_group g ON g.pg_code = pr.pg_code" &
                " JOIN lab ol ON ol.lb_code = pr.pdc_outlbcode LEFT JOIN procedure sp ON sp.pd_code = t.tsc_pdcodesub" &
                " WHERE t.lb_code = @p0 AND b.bmd_date BETWEEN @p1 AND @p2" &
                " AND (@p3 <> 'U' OR NOT EXISTS (SELECT 1 FROM outlab_delivery d WHERE d.bmc_slno = t.bmc_slno))" &
                " AND (@p4 = '' OR b.pt_no = @p4) AND (@p5 = '' OR b.bm_no = @p5)" &
                " ORDER BY b.bmd_date, t.bmc_slno",
                lbCode, fromDate, toDate, type, ptNo, billNo)
        End Function

        ''' <summary>The outside labs.</summary>
        Public Function GetLabs() As DataTable
            Return DataAccess.GetTable("SELECT lb_code AS ""LB_CODE"", lbc_desc AS ""LBC_DESC"" FROM lab WHERE lbb_outside ORDER BY lbc_desc")
        End Function

        ''' <summary>The outside labs set for the test in the hospital, the default first.</summary>
        Public Function GetLabsForTest(ByVal hoCode As String, ByVal pdCode As String) As DataTable
            Return DataAccess.GetTable("SELECT lb_code AS ""LB_CODE"" FROM procedure_lab WHERE ho_code = @p0 AND pd_code = @p1 ORDER BY pln_order", hoCode, pdCode)
        End Function

        ''' <summary>The lab's scheme code.</summary>
        Public Function GetSchemeForLab(ByVal lbCode As String) As String
            Dim dt As DataTable = DataAccess.GetTable("SELECT lbc_sccode FROM lab WHERE lb_code = @p0", lbCode)
            Return If(dt.Rows.Count > 0, dt.Rows(0)("lbc_sccode").ToString(), "")
        End Function

        ''' <summary>The procedure groups the user may see in the module.</summary>
        Public Function GetProcedureGroups(ByVal moduleCode As String, ByVal userCode As String) As DataTable
            Return DataAccess.GetTable("SELECT g.pg_code AS ""PG_CODE"", g.pgc_desc AS ""PGC_DESC"" FROM user_procedure_group u JOIN procedure_group g ON g.pg_code = u.pg_code" &
                                       " WHERE u.mnc_module = @p0 AND u.us_code = @p1", moduleCode, userCode)
        End Function

        ''' <summary>
        ''' Records each test as delivered to its lab, one new numbered batch per lab, in one
        ''' transaction, and returns the new batches; Nothing when that fails.
        ''' </summary>
        Public Function SaveOutSideLab(ByVal item As OutSideTestDto) As DataTable
            Try
                Using con As NpgsqlConnection = DataAccess.Open(), tran As NpgsqlTransaction = con.BeginTransaction()
                    Dim batches As New Dictionary(Of String, Integer)
                    For Each test As OutSideTestDetailsDto In item.itemlist
                        If Not batches.ContainsKey(test.LBCode) Then
                            batches.Add(test.LBCode, CInt(DataAccess.Command(con, "SELECT nextval('outlab_batch_seq')").ExecuteScalar()))
                        End If
                        DataAccess.Command(con, "INSERT INTO outlab_delivery (bmc_slno, od_batchno, odd_date, lb_code, pd_code, tsc_pdcodesub, odn_schemerate) VALUES (@p0, @p1, now(), @p2, @p3, @p4, @p5)",
                                           test.BMCSlno, batches(test.LBCode), test.LBCode, test.PDCode, test.SubPDCode, test.Schemerate).ExecuteNonQuery()
                    Next
                    Dim dt As DataTable = DataAccess.Fill(DataAccess.Command(con,
                        "SELECT d.od_batchno AS batchno, min(d.odd_date) AS ""batchDate"", l.lbc_desc AS outlab FROM outlab_delivery d JOIN lab l ON l.lb_code = d.lb_code" &
                        " WHERE d.od_batchno = ANY(@p0) GROUP BY d.od_batchno, l.lbc_desc ORDER BY d.od_batchno", batches.Values.ToArray()))
                    tran.Commit()
                    Return dt
                End Using
            Catch ex As Exception
                Call New GenFunction().AddToLogFile("Method : SaveOutSideLab , Exception: " & ex.Message, ex)
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' One row per delivery batch dated between the two dates, only that batch when batchNo is
        ''' above 0, narrowed by cnd, which names the delivered rows a (PG_CODE, pt_no).
        ''' </summary>
        Public Function GetOutSideTestDelieryList(ByVal fromDate As Date, ByVal toDate As Date, ByVal batchNo As Double, ByVal cnd As String) As DataTable
            Return DataAccess.GetTable(
                "SELECT a.batchno, min(a.batchdate) AS ""batchDate"", l.lbc_desc AS outlab" &
                " FROM (SELECT d.od_batchno AS batchno, d.odd_date AS batchdate, d.lb_code, pr.pg_code, b.pt_no FROM outlab_delivery d" &
                " JOIN bill_test t ON t.bmc_slno = d.bmc_slno JOIN bill b ON b.bm_no = t.bm_no JOIN procedure pr ON pr.pd_code = d.pd_code) a" &
                " JOIN lab l ON l.lb_code = a.lb_code" &
                " WHERE a.batchdate BETWEEN @p0 AND @p1 AND (@p2 <= 0 OR a.batchno = @p2) " & cnd &
                " GROUP BY a.batchno, l.lbc_desc ORDER BY a.batchno",
                fromDate, toDate, batchNo)
        End Function
    End Class
End Namespace
