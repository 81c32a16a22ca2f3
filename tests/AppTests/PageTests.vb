' The page's jobs through the running site (bash run.sh test starts it), on the demo data.
Public Class PageTests

    Private Const Page As String = "/EMR/DrugScheduleApproval.aspx"
    Private Const Pharmacist As String = Page & "?Module=PB&DoCode=D001&UserCode=PH01&HoCode=H01"
    ''' <summary>
    ''' One Browser per test keeps its cookies, so the sign-in session lasts through the whole test.
    ''' </summary>
    Private ReadOnly Web As New Browser

    Public Sub New()
        Database.Reset()
    End Sub

    ''' <summary>
    ''' Reads the arguments as alternating name and value. A later duplicate name overwrites an
    ''' earlier one, and an odd count throws at Pairs(i + 1).
    ''' </summary>
    Private Shared Function Form(ByVal ParamArray Pairs() As String) As Dictionary(Of String, String)
        Dim Values As New Dictionary(Of String, String)
        For i As Integer = 0 To Pairs.Length - 1 Step 2
            Values(Pairs(i)) = Pairs(i + 1)
        Next
        Return Values
    End Function

    ' Signs in as the doctor and opens the admission's drugs.
    Private Sub OpenAsDoctor(ByVal DoCode As String, ByVal IpNo As String)
        ' Without a session the page redirects to Login, and SignIn's post returns the browser to
        ' this URL.
        Web.Open(Page & "?Module=WE")
        Web.SignIn(DoCode)
        ' Clicks the edit image in the list row whose hidIpno holds IpNo.
        Web.Click("ImgEditApproval", "hidIpno", IpNo)
    End Sub

    Private Function Footer(ByVal Id As String) As String
        ' The first footer slot number picks the footer's naming container, so the result is the
        ' footer control's full posted name.
        Return Web.Control(Id, "hdn_FooterItemSlno", Web.FieldValues("hdn_FooterItemSlno")(0))
    End Function

    <Fact>
    Public Sub PharmacistListsPendingPatientsAndTheirUncheckedDrugs()
        Database.Execute("UPDATE patient SET pt_name = 'Rao <2nd twin>' WHERE pt_no = (SELECT pt_no FROM admission WHERE ip_no = 'IP1003')")
        Web.Open(Pharmacist)
        Assert.Contains("/Login.aspx", Web.Url)
        Web.SignIn("D001", "PH01")
        ' For PB, the page's script sets the verification heading and the Verify button label.
        Assert.Contains("$('#divMainhead').html('Brought Drug Verification Request')", Web.Page)
        Assert.Contains("$('#BtnSchApprove').val('Verify')", Web.Page)
        Assert.Equal({"IP1001", "IP1003"}, Web.FieldValues("hidIpno"))
        Assert.Contains("Rao &lt;2nd twin&gt;", Web.Page)
        Web.Click("ImgEditApproval", "hidIpno", "IP1003")
        ' Only M05 is shown for IP1003, though the BLL returns M07 and M05 for yesterday's date.
        Assert.Equal({"M05"}, Web.FieldValues("hdnMedCode"))
        ' The dialog is opened by the registered ShowDialog script.
        Assert.Contains("ShowDialog();", Web.Page)
        Assert.DoesNotContain("Rao <2nd twin>", Web.Page)
    End Sub

    <Fact>
    Public Sub DoctorSignsInAndSeesOnlyTheirPatients()
        Web.Open(Page & "?Module=WE")
        Assert.Contains("/Login.aspx", Web.Url)
        Web.SignIn("D001")
        ' The sign-in returns the browser to the original URL, query included.
        Assert.Contains(Page & "?Module=WE", Web.Url)
        Assert.Equal({"IP1002"}, Web.FieldValues("hidIpno"))
    End Sub

    <Fact>
    Public Sub DoctorSeesCheckedDrugsAndApprovesOnlyVerifiedOnes()
        ' With its only listed drug rejected, IP1001's Approve button is rendered disabled.
        Database.Execute("UPDATE brought_drug SET reject = true WHERE med_code = 'M01'")
        OpenAsDoctor("D001", "IP1001")
        Assert.Equal({"M01"}, Web.FieldValues("hdnMedCode"))
        Assert.Matches("<input[^>]*BtnSchApprove[^>]*disabled", Web.Page)
        ' Cancel closes the dialog in the browser; the next patient opens in the same page's life.
        Web.Click("ImgEditApproval", "hidIpno", "IP1002", Form("hdnListDisplay", "N"))
        Assert.Contains("M03", Web.FieldValues("hdnMedCode"))
        Assert.DoesNotMatch("<input[^>]*BtnSchApprove[^>]*disabled", Web.Page)
    End Sub

    <Fact>
    Public Sub EditFillsTheFooterAndSavesTheDoseBackIntoTheRow()
        OpenAsDoctor("D001", "IP1002")
        ' Edit copies the row into the footer fields.
        Web.Click("ExtrFoodBtnEdit", "hdnMedCode", "M03")
        Assert.Equal({"Atorva 10"}, Web.FieldValues("txt_FooterMedName"))
        Assert.Equal({"1"}, Web.FieldValues("txt_FooterQty"))
        ' Add writes the footer back into the edited row: quantity 2 and period type W replace the
        ' first row's values, and the other rows keep 8 and 1.
        Web.Click("ExtrFoodBtnAdd", Changes:=Form(Footer("txt_FooterQty"), "2", Footer("cmdPeriodType"), "W"))
        Assert.Equal({"2", "8", "1"}, Web.FieldValues("hdnQty"))
        Assert.Equal({"W", "D", "D"}, Web.FieldValues("hdnPeriodType"))
        Web.Click("ExtrFoodBtnEdit", "hdnMedCode", "M03")
        ' A blank period is refused with a warning and the row is left as it was.
        Web.Click("ExtrFoodBtnAdd", Changes:=Form(Footer("txt_FooterDay"), ""))
        Assert.Contains("ShowError('Warning','Period cannot be blank')", Web.Page)
        ' A drug that the medicine search put into the footer is added with a number of its own.
        Web.Click("ExtrFoodBtnEdit", "hdnMedCode", "M03")
        ' With the footer's slot number cleared, Add appends the new drug with a fresh item id,
        ' giving four distinct ids across the rows.
        Web.Click("ExtrFoodBtnAdd", Changes:=Form(Footer("hdn_FooterItemSlno"), "", Footer("hdn_FooterMedCode"), "M08", Footer("hdn_FooterGenericCode"), "G08"))
        Assert.Equal(4, Web.FieldValues("hdnItemId").Distinct().Count())
    End Sub

    <Fact>
    Public Sub DeleteHidesTheRowAndClearEmptiesTheFooter()
        OpenAsDoctor("D001", "IP1002")
        ' Cancel hides M03, leaving M06 and M04 in that order.
        Web.Click("ExtrFoodBtnCancel", "hdnMedCode", "M03")
        Assert.Equal({"M06", "M04"}, Web.FieldValues("hdnMedCode"))
        Web.Click("ExtrFoodBtnEdit", "hdnMedCode", "M06")
        Assert.Equal({"Actrapid"}, Web.FieldValues("txt_FooterMedName"))
        ' Clear empties the visible name and the hidden code alike.
        Web.Click("ExtrFoodBtnClear")
        Assert.Equal({""}, Web.FieldValues("txt_FooterMedName"))
        Assert.Equal({""}, Web.FieldValues("hdn_FooterMedCode"))
    End Sub

    <Fact>
    Public Sub ClockSplitsTheFrequencyFromTheFooterTimeAndTheTableStoresEditedTimes()
        ' M02 is marked verified first, so it is among the listed drugs.
        Database.Execute("UPDATE brought_drug SET verify = 'Y' WHERE med_code = 'M02'")
        OpenAsDoctor("D001", "IP1001")
        Web.Click("ExtrFoodBtnEdit", "hdnMedCode", "M02")
        Web.Click("ImageButton2")
        Assert.Equal({"Morning", "Afternoon", "Night"}, Web.FieldValues("hdnFreqName"))
        ' The expected times sit 8 hours apart: 07:00 AM, 03:00 PM and 11:00 PM for three slots.
        Assert.Equal({"07:00 AM", "03:00 PM", "11:00 PM"}, Web.FieldValues("txtFreqTime"))
        ' The footer keeps the dose times as a JSON array in a hidden field.
        Assert.Equal({"[""07:00 AM"",""03:00 PM"",""11:00 PM""]"}, Web.FieldValues("hdn_FooterDoseTime"))
        ' hdnFreqId 2 is the third slot, Night; after ImagebtnAdd stores 10:30 PM, the clock shows
        ' the edited times rather than splitting again.
        Web.Click("ImagebtnAdd", Changes:=Form(Web.Control("txtFreqTime", "hdnFreqId", "2"), "10:30 PM"))
        Assert.Equal({"[""07:00 AM"",""03:00 PM"",""10:30 PM""]"}, Web.FieldValues("hdn_FooterDoseTime"))
        Web.Click("ImageButton2")
        Assert.Equal({"07:00 AM", "03:00 PM", "10:30 PM"}, Web.FieldValues("txtFreqTime"))
        Assert.Equal({"[""07:00 AM"",""03:00 PM"",""10:30 PM""]"}, Web.FieldValues("hdn_FooterDoseTime"))
    End Sub

    <Fact>
    Public Sub ClockOnAnInsulinDrugBindsItsStoredTimes()
        OpenAsDoctor("D001", "IP1002")
        Web.Click("ExtrFoodBtnEdit", "hdnMedCode", "M06")
        Web.Click("ImageButton2")
        ' For the insulin drug M06, the clock shows the stored item times and dosage text and runs
        ' the insulin script.
        Assert.Equal({"07:30 AM", "12:30 PM", "07:30 PM"}, Web.FieldValues("hdnItemTime"))
        Assert.Equal({"Before meals"}, Web.FieldValues("txtinsulDropDosage"))
        Assert.Contains("InsulDropFrequenctSetDiv()", Web.Page)
    End Sub

    <Fact>
    Public Sub VerifyRecordsVerifiedAndRejectedDrugsOrWarnsWhenNoneIsTicked()
        Web.Open(Pharmacist)
        Web.SignIn("D001", "PH01")
        Web.Click("ImgEditApproval", "hidIpno", "IP1001")
        ' Posting __EVENTTARGET raises the button's postback as the browser's script would; with
        ' nothing ticked, the page warns and saves nothing.
        Web.Post(Form("__EVENTTARGET", "BtnSchApprove"))
        Assert.Contains("ShowError('Warning','Select any item for Reject/Verify')", Web.Page)
        ' The remark holds a comma and an apostrophe, to check that it is stored as typed.
        Web.Post(Form("__EVENTTARGET", "BtnSchApprove", Web.Control("hdnVerify", "hdnMedCode", "M01"), "on",
            Web.Control("hdnReject", "hdnMedCode", "M02"), "on", Web.Control("hdnRejectRemarks", "hdnMedCode", "M02"), "Expired, patient's own strip"))
        Assert.Contains("ShowError('Info','Drug Verified')", Web.Page)
        ' The boolean reject column prints as false or true in the concatenation.
        Assert.Equal("M01:Y:false:|M02:N:true:Expired, patient's own strip", Database.Execute("SELECT string_agg(med_code || ':' || verify || ':' || " &
            "reject || ':' || reject_remarks, '|' ORDER BY med_code) FROM brought_drug WHERE ip_no = 'IP1001'"))
    End Sub

    <Fact>
    Public Sub ApproveSchedulesTheVerifiedDrugs()
        ' 36 hours is 1.5 days, and the test expects 2 days to give, so part days round up; M06's
        ' 7 comes from the demo rows.
        Database.Execute("UPDATE brought_drug SET period = 36, period_type = 'H' WHERE med_code = 'M03'")
        OpenAsDoctor("D001", "IP1002")
        Web.Post(Form("__EVENTTARGET", "BtnSchApprove"))
        Assert.Contains("ShowError('Info','Drug Approved')", Web.Page)
        Assert.Equal("M03:2,M06:7", Database.Execute("SELECT string_agg(item_code || ':' || days_to_give, ',' ORDER BY item_code) FROM drug_schedule_item"))
    End Sub

End Class
