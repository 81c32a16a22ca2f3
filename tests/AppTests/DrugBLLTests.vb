''' <summary>
''' Checks DrugBLL against the demo database, which the constructor resets. xUnit builds a new
''' instance for each test, so every test starts from the same rows. Each test reads patients and
''' drug details through the BLL. It builds a save request with ItemOf and Master, in the shape the
''' page sends, and calls InsertDrugScheduling. It then checks the outcome with Database.Execute
''' queries and by reading the patient list again. The PB module only records verify and reject on
''' brought_drug, while WE writes drug_schedule rows, and a failed save leaves both untouched.
''' </summary>
Public Class DrugBLLTests

    Private ReadOnly Bll As New DrugBLL

    Public Sub New()
        Database.Reset()
    End Sub

    ''' <summary>
    ''' Joins the ip_no of each row in list order, so an empty list gives "".
    ''' </summary>
    Private Function Patients(ByVal Dt As DataTable) As String
        Return String.Join(",", Dt.Rows.Cast(Of DataRow).Select(Function(r) r("ip_no")))
    End Function

    ' An item as the page's SaveData makes it from a row of the details.
    Private Function ItemOf(ByVal Row As DataRow, ByVal Verified As String, ByVal Reject As String) As DrugScheduleItem
        ' Takes the codes from the detail row and fixes the rest: one dose at 08:00 today,
        ' quantity 1 for 2 days, 4 in total. A reject of "Y" adds a remark.
        Return New DrugScheduleItem With {
            .GenCode = Row("GenericCode"), .ItemCode = Row("MedCode"), .DosageDesc = Row("Dosage"), .DosageMastDSCode = Row("DosageDSCode"),
            .MedCateg = Row("MedCateg"), .MedStrength = Row("MedStrength"), .MedUomCode = Row("QtyUomCode"),
            .FreqCode = Convert.ToString(Row("DosageCode")), .FreqTime = New List(Of DateTime) From {DateTime.Today.AddHours(8)},
            .RouteCode = Row("RouteCode"), .MR_CODE = 1, .ScheduleTime = DateTime.Today.AddHours(8), .Remarks = "", .RemarksCode = "",
            .Qty = 1, .Period = 2, .PeriodType = "D", .DaysToGive = 2, .TotalToGive = 4, .PresStatus = "Continue", .DrugMarked = True,
            .BroughtDrug = True, .PDC_SLNO = Row("PdcSlno").ToString(), .Itemcancel = Row("ItemCancel"), .Reject = Reject,
            .RejectRemarks = If(Reject = "Y", "Wrong strength", ""), .verified = Verified}
    End Function

    ''' <summary>
    ''' PT_NO drops the first two characters of the ip number, so IP1001 gives P1001.
    ''' </summary>
    Private Function Master(ByVal IpNo As String, ByVal ModuleCode As String, ByVal ParamArray Items() As DrugScheduleItem) As DrugScheduleMasterDto
        Dim Dto As New DrugScheduleMasterDto With {.DO_CODE = "D001", .IP_NO = IpNo, .PT_NO = "P" & IpNo.Substring(2), .US_CODE = "U1",
            .OU_CODE = "", .ScheduleDate = DateTime.Now, .BroughtDrug = True}
        ' PB gets the verification flags and any other module the approval flags; the tests below
        ' show PB saves write no drug_schedule rows.
        If ModuleCode = "PB" Then
            Dto.DrugScheduleApprove = "N" : Dto.DrugScheduleVerify = "Y" : Dto.EnableBroughtDrugSchedule = "N"
        Else
            Dto.DrugScheduleApprove = "Y" : Dto.EnableBroughtDrugSchedule = "Y"
        End If
        Dto.DrugItem.AddRange(Items)
        Return Dto
    End Function

    <Fact>
    Public Sub EachModuleListsItsOwnPatients()
        ' With no doctor code, PB lists both pending admissions; D002 narrows the list to IP1003.
        Assert.Equal("IP1001,IP1003", Patients(Bll.GetBroghtDrugApprovalList("", "PB")))
        Assert.Equal("IP1003", Patients(Bll.GetBroghtDrugApprovalList("D002", "PB")))
        Assert.Equal("IP1002", Patients(Bll.GetBroghtDrugApprovalList("D001", "WE")))
        Assert.Equal("IP1003", Patients(Bll.GetBroghtDrugApprovalList("D002", "WE")))
        Dim Row As DataRow = Bll.GetBroghtDrugApprovalList("D002", "WE").Rows(0)
        ' ReqDate comes back as dd/MM/yyyy text, not as a DateTime.
        Assert.Equal(DateTime.Today.AddDays(-1).ToString("dd/MM/yyyy"), Row("ReqDate"))
    End Sub

    <Fact>
    Public Sub DetailsLeaveOutCancelledApprovedAndEarlierDrugs()
        Database.Execute("UPDATE brought_drug SET item_cancel = 'C' WHERE med_code = 'M02'")
        Dim Dt As DataTable = Bll.GetBroghtDrugMedicineDetails("IP1001", DateTime.Today.AddDays(-1), "")
        Assert.Equal("M01", String.Join(",", Dt.Rows.Cast(Of DataRow).Select(Function(r) r("MedCode"))))
        Assert.Equal(12, Dt.Rows(0)("DosageQty"))
        ' The expected M07,M05 is not alphabetical, so this pins the order the BLL returns.
        Assert.Equal("M07,M05", String.Join(",", Bll.GetBroghtDrugMedicineDetails("IP1003", DateTime.Today.AddDays(-1), "").Rows.Cast(Of DataRow).Select(Function(r) r("MedCode"))))
        ' Passing today instead of yesterday leaves one row, so the date filters out earlier
        ' drugs.
        Assert.Equal(1, Bll.GetBroghtDrugMedicineDetails("IP1003", DateTime.Today, "").Rows.Count)
        Assert.Equal(0, Bll.GetBroghtDrugMedicineDetails("IP1004", DateTime.Today.AddDays(-5), "").Rows.Count)
    End Sub

    <Fact>
    Public Sub TimeSplitKeepsSlotOrder()
        ' The slots must come back in this order, not sorted by description.
        Assert.Equal("Morning,Afternoon,Night", String.Join(",", Bll.GetDosageTimeSplit("TDS").Rows.Cast(Of DataRow).Select(Function(r) r("FMC_DESC"))))
    End Sub

    <Fact>
    Public Sub VerificationRecordsVerifyAndRejectWithRemarks()
        Dim Dt As DataTable = Bll.GetBroghtDrugMedicineDetails("IP1001", DateTime.Today.AddDays(-1), "")
        Assert.True(Bll.InsertDrugScheduling(Master("IP1001", "PB", ItemOf(Dt.Rows(0), "Y", "N"), ItemOf(Dt.Rows(1), "N", "Y")), "N"))
        ' Only M02 is rejected and carries a remark, and verified_by takes the master's US_CODE
        ' for both rows.
        Assert.Equal("M01:Y:False::U1|M02:N:True:Wrong strength:U1", Database.Execute("SELECT string_agg(med_code || ':' || verify || ':' || " &
            "initcap(reject::text) || ':' || reject_remarks || ':' || verified_by, '|' ORDER BY item_order) FROM brought_drug WHERE ip_no = 'IP1001'"))
        ' A PB save records verification only and schedules nothing.
        Assert.Equal(0L, Database.Execute("SELECT count(*) FROM drug_schedule"))
        ' Once verified, IP1001 joins D001's WE approval list after IP1002.
        Assert.Equal("IP1002,IP1001", Patients(Bll.GetBroghtDrugApprovalList("D001", "WE")))
    End Sub

    <Fact>
    Public Sub ApprovalSchedulesOnlyVerifiedLiveDrugs()
        Dim Dt As DataTable = Bll.GetBroghtDrugMedicineDetails("IP1002", DateTime.Today.AddDays(-3), "")
        Dim Cancelled As DrugScheduleItem = ItemOf(Dt.Rows(2), "Y", "N")
        Cancelled.Itemcancel = "C"
        Assert.True(Bll.InsertDrugScheduling(Master("IP1002", "WE", ItemOf(Dt.Rows(0), "Y", "N"), ItemOf(Dt.Rows(1), "N", "Y"), Cancelled), "N"))
        ' Only M03 is scheduled, because the second item is unverified and the third is cancelled.
        Assert.Equal("M03", Database.Execute("SELECT string_agg(item_code, ',' ORDER BY item_code) FROM drug_schedule_item"))
        ' The single 08:00 FreqTime is stored as a one-element time array.
        Assert.Equal("{08:00:00}", Database.Execute("SELECT dose_times::text FROM drug_schedule_item"))
        Assert.Equal(1L, Database.Execute("SELECT count(*) FROM drug_schedule WHERE ip_no = 'IP1002' AND us_code = 'U1'"))
        ' The cancelled item's C is written back to its brought_drug row, here M06.
        Assert.Equal("C", Database.Execute("SELECT item_cancel FROM brought_drug WHERE med_code = 'M06'"))
        ' An approved admission drops off the approval list.
        Assert.Equal("", Patients(Bll.GetBroghtDrugApprovalList("D001", "WE")))
    End Sub

    <Fact>
    Public Sub FailedSaveWritesNothing()
        Dim Dt As DataTable = Bll.GetBroghtDrugMedicineDetails("IP1002", DateTime.Today.AddDays(-3), "")
        Dim Missing As DrugScheduleItem = ItemOf(Dt.Rows(2), "Y", "N")
        ' This number matches no brought_drug row, so the save fails.
        Missing.PDC_SLNO = "9999"
        Assert.False(Bll.InsertDrugScheduling(Master("IP1002", "WE", ItemOf(Dt.Rows(0), "Y", "N"), Missing), "N"))
        Assert.Equal(0L, Database.Execute("SELECT count(*) FROM drug_schedule"))
        ' The valid first item is not approved either, so the save is all or nothing.
        Assert.Equal(0L, Database.Execute("SELECT count(*) FROM brought_drug WHERE approved = 'Y' AND ip_no = 'IP1002'"))
    End Sub

End Class
