Namespace Cylaza.Mediware.CAS.Domain

    ' The brought drugs of the approval page, over PostgreSQL (connection string "EMR" in Web.config).
    Public Class DrugBLL

        ''' <summary>
        ''' Column list for the detail query. ItemSlno numbers the rows 1, 2, 3 by item order and
        ''' then serial number, and the detail query repeats that ORDER BY so the numbers follow the
        ''' listed order. pdc_slno appears twice, as DbSerialNo and as PdcSlno. The LEFT JOIN keeps
        ''' drugs whose frequency code has no match, with DosageQty left null.
        ''' </summary>
        Private Const DrugColumns As String =
            "SELECT row_number() OVER (ORDER BY b.item_order, b.pdc_slno) AS ""ItemSlno"", b.pdc_slno AS ""DbSerialNo"", " &
            "b.item_cancel AS ""ItemCancel"", b.item_order AS ""ItemOrder"", b.generic_name AS ""GenericName"", " &
            "b.generic_code AS ""GenericCode"", b.med_name AS ""MedName"", b.med_code AS ""MedCode"", b.med_categ AS ""MedCateg"", " &
            "b.med_strength AS ""MedStrength"", b.qty AS ""Qty"", b.qty_uom AS ""QtyUom"", b.qty_uom_code AS ""QtyUomCode"", " &
            "b.freq_text AS ""Dosage"", b.freq_code AS ""DosageCode"", b.freq_ds_code AS ""DosageDSCode"", " &
            "b.dose_times AS ""DosageTime"", f.hours_between AS ""DosageQty"", b.route AS ""Route"", b.route_code AS ""RouteCode"", " &
            "b.dose_time AS ""Time"", b.remarks AS ""Remarks"", b.remarks_code AS ""RemarksCode"", b.period AS ""Day"", " &
            "b.period_type AS ""PeriodType"", b.total AS ""Total"", b.status AS ""Status"", b.mark AS ""Mark"", " &
            "b.external AS ""External"", b.once_only AS ""OnceOnly"", b.pdc_slno AS ""PdcSlno"", b.reject AS ""Reject"", " &
            "b.reject_remarks AS ""RejectRemarks"", b.verify AS ""Verify"" " &
            "FROM brought_drug b LEFT JOIN frequency f ON f.freq_code = b.freq_code "

        ''' <summary>
        ''' Returns an open connection that the caller owns and must dispose, as Fill and
        ''' InsertDrugScheduling do through Using.
        ''' </summary>
        Private Shared Function Connect() As NpgsqlConnection
            Dim Con As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("EMR").ConnectionString)
            Con.Open()
            Return Con
        End Function

        ' The command with its values as parameters @p0, @p1, ...
        Private Shared Function Command(ByVal Con As NpgsqlConnection, ByVal Sql As String, ByVal Values() As Object) As NpgsqlCommand
            Dim Cmd As New NpgsqlCommand(Sql, Con)
            For i As Integer = 0 To Values.Length - 1
                ' Names p0, p1, and so on follow each value's position, matching @p0, @p1 in the
                ' SQL. Nothing becomes DBNull, so it reaches the database as NULL.
                Cmd.Parameters.AddWithValue("p" & i, If(Values(i), DBNull.Value))
            Next
            Return Cmd
        End Function

        ''' <summary>
        ''' Runs one query on its own connection and loads every row into a DataTable. The
        ''' connection and command close when the Using block ends, so the table is all that
        ''' outlives the call.
        ''' </summary>
        Private Shared Function Fill(ByVal Sql As String, ByVal ParamArray Values() As Object) As DataTable
            Dim Dt As New DataTable
            Using Con As NpgsqlConnection = Connect(), Cmd As NpgsqlCommand = Command(Con, Sql, Values)
                Using Reader As NpgsqlDataReader = Cmd.ExecuteReader()
                    Dt.Load(Reader)
                End Using
            End Using
            Return Dt
        End Function

        ' Module "PB": every admission with brought drugs neither verified nor rejected (all doctors when
        ' DoCode is empty); else the doctor's admissions whose brought drugs await approval.
        Public Function GetBroghtDrugApprovalList(ByVal DoCode As String, ByVal ModuleCode As String) As DataTable
            ' Returns one row per admission and patient, with the earliest request date as day
            ' text (ReqDate) and as day-and-time text (PDD_DATE); PtAge is in whole years. Nothing
            ' for either argument becomes "", so under "PB" a missing DoCode lists all doctors.
            Return Fill("SELECT a.ip_no, to_char(min(b.req_date), 'DD/MM/YYYY') AS ""ReqDate"", a.nurse_station AS nurstation, " &
                "a.do_code, to_char(min(b.req_date), 'DD/MM/YYYY HH24:MI') AS ""PDD_DATE"", p.pt_no, p.pt_name AS ""Patname"", " &
                "date_part('year', age(p.birth_date))::integer AS ""PtAge"" " &
                "FROM brought_drug b JOIN admission a ON a.ip_no = b.ip_no JOIN patient p ON p.pt_no = a.pt_no " &
                "WHERE b.item_cancel <> 'C' AND b.approved = 'N' AND CASE WHEN @p1 = 'PB' " &
                "THEN b.verify = 'N' AND NOT b.reject AND (@p0 = '' OR a.do_code = @p0) " &
                "ELSE (b.verify = 'Y' OR b.reject) AND a.do_code = @p0 END " &
                "GROUP BY a.ip_no, a.nurse_station, a.do_code, p.pt_no, p.pt_name, p.birth_date ORDER BY min(b.req_date), a.ip_no",
                If(DoCode, ""), If(ModuleCode, ""))
        End Function

        ' The admission's live brought drugs, not yet approved, requested on or after FromDate, in item order.
        ' Reserved is passed by the page; nothing tells what it is for.
        Public Function GetBroghtDrugMedicineDetails(ByVal IpNo As String, ByVal FromDate As DateTime, ByVal Reserved As String) As DataTable
            ' The req_date >= FromDate test is inclusive, so a drug requested exactly at FromDate
            ' is listed.
            Return Fill(DrugColumns & "WHERE b.ip_no = @p0 AND b.req_date >= @p1 AND b.item_cancel <> 'C' AND b.approved = 'N' " &
                "ORDER BY b.item_order, b.pdc_slno", IpNo, FromDate)
        End Function

        ' The frequency's dose slots in order.
        Public Function GetDosageTimeSplit(ByVal FreqId As String) As DataTable
            ' An unknown frequency gives an empty table.
            Return Fill("SELECT fmc_desc AS ""FMC_DESC"" FROM frequency_slot WHERE freq_code = @p0 ORDER BY slot_no", FreqId)
        End Function

        ' Writes each item back to its brought drug and records the verification or the approval; an
        ' approval with EnableBroughtDrugSchedule "Y" schedules the items verified, not rejected and not
        ' cancelled. All in one transaction: True when it committed. Reserved is passed by the page;
        ' nothing tells what it is for.
        Public Function InsertDrugScheduling(ByVal Master As DrugScheduleMasterDto, ByVal Reserved As String) As Boolean
            Try
                ' The connection and transaction are disposed at End Using. If an exception leaves
                ' before Commit, disposing the uncommitted transaction rolls back every update and
                ' insert of this call.
                Using Con As NpgsqlConnection = Connect(), Tran As NpgsqlTransaction = Con.BeginTransaction()
                    For Each Item As DrugScheduleItem In Master.DrugItem
                        ' CInt throws on text that is not a whole number; that exception is caught
                        ' below, and nothing is committed.
                        Dim PdcSlno As Integer = CInt(Item.PDC_SLNO)
                        ' Overwrites the drug's fields with the page's values. COALESCE keeps the
                        ' stored unit when MedUomCode is Nothing, NULLIF stores NULL for an empty
                        ' frequency code, and the dose time is kept as 12-hour text, so 14:30
                        ' becomes "02:30 PM".
                        Execute(Con, "UPDATE brought_drug SET generic_code = @p1, med_code = @p2, med_categ = @p3, med_strength = @p4, " &
                            "qty_uom_code = COALESCE(@p5, qty_uom_code), freq_code = NULLIF(@p6, ''), freq_text = @p7, freq_ds_code = @p8, " &
                            "dose_times = @p9, route_code = @p10, dose_time = @p11, remarks = @p12, remarks_code = @p13, qty = @p14, " &
                            "period = @p15, period_type = @p16, total = @p17, status = @p18, mark = @p19, external = @p20, " &
                            "once_only = @p21, item_cancel = @p22 WHERE pdc_slno = @p0",
                            PdcSlno, Item.GenCode, Item.ItemCode, Item.MedCateg, Item.MedStrength, Item.MedUomCode,
                            Item.FreqCode, Item.DosageDesc, Item.DosageMastDSCode, DoseTimesJson(Item.FreqTime), Item.RouteCode,
                            Item.ScheduleTime.ToString("hh:mm tt", CultureInfo.InvariantCulture), Item.Remarks, Item.RemarksCode,
                            Item.Qty, Item.Period, Item.PeriodType, Item.TotalToGive, Item.PresStatus, Item.DrugMarked,
                            Item.ExtrnMed, Item.OnceOnly, Item.Itemcancel)
                        ' Runs after the field update, so the verification lands on the row just
                        ' written. Reject "Y" becomes True and anything else False.
                        If Master.DrugScheduleVerify = "Y" Then
                            ' The page doubles the reason's quotes for SQL built as text; bound as a parameter, it is made single again.
                            Execute(Con, "UPDATE brought_drug SET verify = @p1, reject = @p2, reject_remarks = @p3, verified_by = @p4 " &
                                "WHERE pdc_slno = @p0", PdcSlno, Item.verified, Item.Reject = "Y", Item.RejectRemarks.Replace("''", "'"), Master.US_CODE)
                        End If
                        ' Approval marks every item of the save, verified or not; only the
                        ' scheduling below applies a filter.
                        If Master.DrugScheduleApprove = "Y" Then
                            Execute(Con, "UPDATE brought_drug SET approved = 'Y', approved_by = @p1 WHERE pdc_slno = @p0",
                                PdcSlno, Master.US_CODE)
                        End If
                    Next
                    ' Picks the items that go into a schedule: verified "Y", not rejected and not
                    ' cancelled. For example, three items verified Y, Y and N, with the second
                    ' rejected, leave only the first.
                    Dim Scheduled As List(Of DrugScheduleItem) = Master.DrugItem.Where(Function(i) i.verified = "Y" AndAlso i.Reject <> "Y" AndAlso i.Itemcancel <> "C").ToList()
                    ' The schedule header is inserted only when at least one item qualifies, so an
                    ' approval with nothing schedulable creates no empty schedule.
                    If Master.DrugScheduleApprove = "Y" AndAlso Master.EnableBroughtDrugSchedule = "Y" AndAlso Scheduled.Count > 0 Then
                        ' RETURNING hands the new ds_slno back through ExecuteScalar, and it links
                        ' each item row inserted below.
                        Dim DsSlno As Object = Execute(Con, "INSERT INTO drug_schedule (ip_no, pt_no, do_code, us_code, ou_code, ho_code, " &
                            "schedule_date, brought_drug) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7) RETURNING ds_slno",
                            Master.IP_NO, Master.PT_NO, Master.DO_CODE, Master.US_CODE, Master.OU_CODE, Master.MultiHospitalCode,
                            Master.ScheduleDate, Master.BroughtDrug)
                        For Each Item As DrugScheduleItem In Scheduled
                            ' Dose times go in as an array of 24-hour "HH:mm" strings cast to
                            ' time[], so 08:00 and 20:00 give {"08:00","20:00"}; a Nothing list
                            ' gives an empty array.
                            Execute(Con, "INSERT INTO drug_schedule_item (ds_slno, pdc_slno, gen_code, item_code, med_categ, med_strength, " &
                                "med_uom_code, freq_code, freq_text, freq_ds_code, dose_times, dose_qty, route_code, mr_code, schedule_time, " &
                                "remarks, remarks_code, qty, period, period_type, days_to_give, total_to_give, pres_status, drug_marked, " &
                                "external, once_only, brought_drug) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, NULLIF(@p7, ''), @p8, @p9, " &
                                "@p10::time[], @p11, @p12, @p13, @p14, @p15, @p16, @p17, @p18, @p19, @p20, @p21, @p22, @p23, @p24, @p25, @p26)",
                                DsSlno, CInt(Item.PDC_SLNO), Item.GenCode, Item.ItemCode, Item.MedCateg, Item.MedStrength, Item.MedUomCode,
                                Item.FreqCode, Item.DosageDesc, Item.DosageMastDSCode,
                                If(Item.FreqTime, New List(Of DateTime)).Select(Function(t) t.ToString("HH:mm", CultureInfo.InvariantCulture)).ToArray(),
                                Item.DoseQty, Item.RouteCode, Item.MR_CODE, Item.ScheduleTime, Item.Remarks, Item.RemarksCode, Item.Qty,
                                Item.Period, Item.PeriodType, Item.DaysToGive, Item.TotalToGive, Item.PresStatus, Item.DrugMarked,
                                Item.ExtrnMed, Item.OnceOnly, Item.BroughtDrug)
                        Next
                    End If
                    ' Commits only after every statement has succeeded, and True tells the page
                    ' the whole save stands.
                    Tran.Commit()
                    Return True
                End Using
            Catch ex As Exception
                ' Any failure is logged with its message and reported as False, so the caller sees
                ' no exception.
                Dim GenFun As New GenFunction
                GenFun.AddToLogFile("Method : InsertDrugScheduling , Exception: " & ex.Message, ex, "", "")
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Runs one statement on the caller's connection. ExecuteScalar yields the first column of
        ''' the first row, which is used here for RETURNING, and Nothing for plain updates.
        ''' </summary>
        Private Shared Function Execute(ByVal Con As NpgsqlConnection, ByVal Sql As String, ByVal ParamArray Values() As Object) As Object
            Using Cmd As NpgsqlCommand = Command(Con, Sql, Values)
                Return Cmd.ExecuteScalar()
            End Using
        End Function

        ''' <summary>
        ''' Serializes the dose times as a JSON array of 12-hour strings, so 08:00 and 20:00 give
        ''' ["08:00 AM","08:00 PM"]; Nothing gives "" rather than an empty array.
        ''' </summary>
        Private Shared Function DoseTimesJson(ByVal Times As List(Of DateTime)) As String
            If Times Is Nothing Then Return ""
            Return New JavaScriptSerializer().Serialize(Times.Select(Function(t) t.ToString("hh:mm tt", CultureInfo.InvariantCulture)).ToList())
        End Function

    End Class

End Namespace
