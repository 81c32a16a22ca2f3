Imports System.Globalization
Imports System.Web.Script.Serialization
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Class EMR_DrugScheduleApproval
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Picks the doctor code on the first request only, then on every request checks the session
    ''' and re-sends the client scripts that set the page's mode. Those scripts are registered per
    ''' response and are gone after a postback, so they must be sent again each time.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim GenFun As New GenFunction
        Try
            If Not IsPostBack Then
                ' When Module is PB the doctor code comes from the query string, otherwise from
                ' the session. It is held in hdnDoCode so it survives postbacks, until ShowList
                ' overwrites it with the selected patient's code.
                If Request("Module") = "PB" Then
                    hdnDoCode.Value = Request("DoCode")
                Else
                    hdnDoCode.Value = Session("DoCode")
                End If
                ' The pending list is bound only on the first request. Later it is refreshed only
                ' by SaveData after a successful save, so postbacks keep the list as the browser
                ' posted it.
                LoadData()
            End If
            ' On the first request this runs after LoadData has already queried the list, and it
            ' runs again on every postback.
            GenFun.CheckSession()
            ' Passing True wraps the call in document.ready, so the table script runs only once
            ' the DOM exists.
            RunScript("scrolltbl();", True)
            ' Module is read from the request on every hit, so each postback URL must keep the
            ' Module value or the page falls back to the approval layout.
            If Request("Module") = "PB" Then
                ' In PB mode the approval elements are hidden, the verify elements are shown and
                ' the approve button is relabelled Verify. Only the second call asks for the
                ' document.ready wrapper.
                GenFun.RunScript(Me, "$('.ClsApproval').hide();$('.ClsVerify').show();$('#BtnSchApprove').val('Verify');", False)
                GenFun.RunScript(Me, "$('#divMainhead').html('Brought Drug Verification Request');", True)
            Else
                GenFun.RunScript(Me, "$('.ClsApproval').show();$('.ClsVerify').hide();$('#divMainhead').html('Brought Drug Approval Request');", True)
            End If
        Catch Ex As Exception
            ' Errors are logged with the method name and raw URL and then swallowed, so the page
            ' still renders with whatever was bound before the failure.
            GenFun.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & Ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl(), Ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Returns True after binding and False after logging a failure. In PB mode an empty doctor
    ''' code is passed instead of hdnDoCode, so that list is not keyed to one doctor code. Both
    ''' branches of the row-count check bind the same table, so an empty result still rebinds and
    ''' empties the pending list.
    ''' </summary>
    Private Function LoadData() As Boolean
        Dim DtList As New DataTable
        Dim obj As New Cylaza.Mediware.CAS.Domain.DrugBLL
        Try
            If Request("Module") = "PB" Then
                DtList = obj.GetBroghtDrugApprovalList("", Request("Module"))
            Else
                DtList = obj.GetBroghtDrugApprovalList(hdnDoCode.Value, Request("Module"))
            End If
            If DtList.Rows.Count > 0 Then
                rptPendingList.DataSource = DtList
                rptPendingList.DataBind()
            Else
                rptPendingList.DataSource = DtList
                rptPendingList.DataBind()
            End If
            ' Binding Nothing empties the detail repeater. After a save, the items of the
            ' previously opened patient disappear until ShowList is used again.
            Rptr_DrugSchedule.DataSource = Nothing
            Rptr_DrugSchedule.DataBind()
            Return True
        Catch ex As Exception
            Dim GenFun As New GenFunction
            GenFun.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl(), ex, "", "")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' ScriptManager skips a block whose type and key were already registered. The key therefore
    ''' joins the current time to the second with a Rnd value, so two calls in the same request and
    ''' second still get different keys and both scripts are emitted.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
        If addScriptTag = True Then
            ' With addScriptTag True the script only runs after the document has loaded. The flag
            ' is also passed to RegisterClientScriptBlock, which adds the script element itself.
            Script = "$(document).ready(function() {   " & Script & "});"
        End If
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & CStr(Rnd(1500)), Script, True)
    End Sub

    ''' <summary>
    ''' Handles every command of the schedule repeater. The item list lives only in each item's
    ''' hidden inputs and checkboxes, so AddRow and DeleteRow rebuild a DataTable from the posted
    ''' items before changing it and rebinding. EditRow, ClearTxt and btnDosage only fill the footer
    ''' or the time popups, and AddRow later reads what they left in the footer.
    ''' </summary>
    Protected Sub Rptr_DrugSchedule_ItemCommand(ByVal source As Object, ByVal e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles Rptr_DrugSchedule.ItemCommand
        Dim GenFun As New GenFunction
        Dim DT_Temp As New DataTable
        Dim DR_Temp As DataRow
        Dim slno As Integer = 0, maxItemSlno As Integer = 0
        Dim Dgen As New GenFunction
        Dim noNeedOfSuffle As Boolean = False
        Try
            ' Columns are added without a type, so every value is held as a string; checkbox
            ' states become "True" or "False". The rows rebuilt below and bound back to
            ' Rptr_DrugSchedule use exactly these names.
            DT_Temp.Columns.Add("Slno")
            DT_Temp.Columns.Add("ItemSlno")
            DT_Temp.Columns.Add("DbSerialNo")
            DT_Temp.Columns.Add("ItemCancel")
            DT_Temp.Columns.Add("ItemOrder")
            DT_Temp.Columns.Add("GenericName")
            DT_Temp.Columns.Add("GenericCode")
            DT_Temp.Columns.Add("MedName")
            DT_Temp.Columns.Add("MedCode")
            DT_Temp.Columns.Add("MedCateg")
            DT_Temp.Columns.Add("MedStrength")
            DT_Temp.Columns.Add("Qty")
            DT_Temp.Columns.Add("QtyUom")
            DT_Temp.Columns.Add("QtyUomCode")
            DT_Temp.Columns.Add("Dosage")
            DT_Temp.Columns.Add("DosageCode")
            DT_Temp.Columns.Add("DosageDSCode")
            DT_Temp.Columns.Add("DosageTime")
            DT_Temp.Columns.Add("DosageQty")
            DT_Temp.Columns.Add("Route")
            DT_Temp.Columns.Add("RouteCode")
            DT_Temp.Columns.Add("Time")
            DT_Temp.Columns.Add("Remarks")
            DT_Temp.Columns.Add("RemarksCode")
            DT_Temp.Columns.Add("Day")
            DT_Temp.Columns.Add("PeriodType")
            DT_Temp.Columns.Add("Total")
            DT_Temp.Columns.Add("Status")
            DT_Temp.Columns.Add("Mark")
            DT_Temp.Columns.Add("External")
            DT_Temp.Columns.Add("OnceOnly")
            DT_Temp.Columns.Add("BroughDrug")
            DT_Temp.Columns.Add("PdcSlno")
            DT_Temp.Columns.Add("Reject")
            DT_Temp.Columns.Add("RejectRemarks")
            DT_Temp.Columns.Add("Verify")
            ' Registered before any validation, so the dialog reopens even when a check below
            ' leaves early with Exit Sub and skips the closing scripts.
            GenFun.RunScript(Me, "ShowDialog();", False)
            Select Case e.CommandName
                Case "AddRow"
                    Dim Rptr As Repeater
                    Dim Cntrl As Control
                    ' The footer item is the last control of the repeater, and its first child is
                    ' the container that FindControl searches. Every footer lookup in this handler
                    ' uses this same path.
                    Cntrl = Rptr_DrugSchedule.Controls(Rptr_DrugSchedule.Controls.Count - 1).Controls(0)
                    ' Checks run in a fixed order: generic, brand, quantity (reported as Dosage),
                    ' UOM, period present and positive, frequency, route, time. The first failure
                    ' shows a warning, focuses the field and exits before any row is rebuilt.
                    If CType(Cntrl.FindControl("hdn_FooterGenericCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value.Length = 0 Then
                        Dgen.RunScript(Me, "ShowError('Warning','Generic Name cannot be Blank');", False)
                        CType(Cntrl.FindControl("txt_FooterGenericType"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
                        GenFun.RunScript(Me, "$('#trFooterSchedule').show();", False)
                        Exit Sub
                    End If
                    If CType(Cntrl.FindControl("hdn_FooterMedCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value.Length = 0 Then
                        Dgen.RunScript(Me, "ShowError('Warning','Brand Name cannot be blank ');", False)
                        GenFun.RunScript(Me, "$('#trFooterSchedule').show();", False)
                        CType(Cntrl.FindControl("txt_FooterMedName"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
                        Exit Sub
                    End If
                    If CType(Cntrl.FindControl("txt_FooterQty"), System.Web.UI.HtmlControls.HtmlInputText).Value.Trim.Length = 0 Then
                        Dgen.RunScript(Me, "ShowError('Warning','Dosage cannot be blank');", False)
                        GenFun.RunScript(Me, "$('#trFooterSchedule').show();", False)
                        CType(Cntrl.FindControl("txt_FooterQty"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
                        Dgen.RunScript(Me, "ResetRepeaters();", False)
                        Exit Sub
                    End If
                    If CType(Cntrl.FindControl("hdn_FooterUomCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value.Trim.Length = 0 Then
                        Dgen.RunScript(Me, "ShowError('Warning','UOM cannot be blank');", False)
                        GenFun.RunScript(Me, "$('#trFooterSchedule').show();", False)
                        CType(Cntrl.FindControl("txt_FooterUom"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
                        Dgen.RunScript(Me, "ResetRepeaters();", False)
                        Exit Sub
                    End If

                    If CType(Cntrl.FindControl("txt_FooterDay"), System.Web.UI.HtmlControls.HtmlInputText).Value.Trim.Length = 0 Then
                        Dgen.RunScript(Me, "ShowError('Warning','Period cannot be blank');", False)
                        GenFun.RunScript(Me, "$('#trFooterSchedule').show();", False)
                        CType(Cntrl.FindControl("txt_FooterDay"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
                        Dgen.RunScript(Me, "ResetRepeaters()", False)
                        Exit Sub
                    End If
                    ' Val reads only the leading number. "abc" gives 0 and is rejected, "5 days"
                    ' gives 5 and "0.5" gives 0.5, and both pass.
                    If Not Val(CType(Cntrl.FindControl("txt_FooterDay"), System.Web.UI.HtmlControls.HtmlInputText).Value) > 0 Then
                        Dgen.RunScript(Me, "ShowError('Warning','Period must be greater than Zero');", False)
                        GenFun.RunScript(Me, "$('#trFooterSchedule').show();", False)
                        CType(Cntrl.FindControl("txt_FooterDay"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
                        Dgen.RunScript(Me, "ResetRepeaters();", False)
                        Exit Sub
                    Else
                        If CType(Cntrl.FindControl("hdn_FooterCateg"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "I" Then
                            If CType(Cntrl.FindControl("txt_FooterDosage"), System.Web.UI.HtmlControls.HtmlInputText).Value.Length = 0 Then
                                Dgen.RunScript(Me, "ShowError('Warning','Frequency cannot be blank');", False)
                                CType(Cntrl.FindControl("txt_FooterDosage"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
                                Dgen.RunScript(Me, "ResetRepeaters();", False)
                                Exit Sub
                            End If
                        Else
                            If CType(Cntrl.FindControl("hdn_FooterDosageCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value.Length = 0 Then
                                Dgen.RunScript(Me, "ShowError('Warning','Frequency cannot be blank');", False)
                                GenFun.RunScript(Me, "$('#trFooterSchedule').show();", False)
                                CType(Cntrl.FindControl("txt_FooterDosage"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
                                Dgen.RunScript(Me, "ResetRepeaters();", False)
                                Exit Sub
                            End If

                        End If
                        ' Route and time are checked only inside the branch where the period is
                        ' valid, after the frequency check.
                        If CType(Cntrl.FindControl("hdn_FooterRouteCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value.Length = 0 Then
                            Dgen.RunScript(Me, "ShowError('Warning','Route cannot be blank');", False)
                            GenFun.RunScript(Me, "$('#trFooterSchedule').show();", False)
                            CType(Cntrl.FindControl("txt_FooterRoute"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
                            Dgen.RunScript(Me, "ResetRepeaters();", False)
                            Exit Sub
                        End If
                        If CType(Cntrl.FindControl("txt_FooterTime"), System.Web.UI.HtmlControls.HtmlInputText).Value.Trim.Length = 0 Then
                            Dgen.RunScript(Me, "ShowError('Warning','Time Cannot be blank');", False)
                            GenFun.RunScript(Me, "$('#trFooterSchedule').show();", False)
                            CType(Cntrl.FindControl("txt_FooterTime"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
                            Dgen.RunScript(Me, "ResetRepeaters();", False)
                            Exit Sub
                        End If
                    End If
                    Cntrl = Nothing
                    ' Every posted item is copied into DT_Temp, cancelled ones included, so a row
                    ' deleted earlier stays in the data after the rebind. Slno is renumbered from
                    ' 1 in display order while ItemSlno keeps its posted value.
                    Rptr = Rptr_DrugSchedule
                    DT_Temp.Clear()
                    For cnt As Integer = 0 To Rptr_DrugSchedule.Items.Count - 1
                        DR_Temp = DT_Temp.NewRow
                        slno += 1
                        DR_Temp("slno") = slno
                        DR_Temp("ItemSlno") = CType(Rptr.Items(cnt).FindControl("hdnItemId"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("DbSerialNo") = CType(Rptr.Items(cnt).FindControl("hdnDBSerialNo"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("ItemOrder") = CType(Rptr.Items(cnt).FindControl("hdnItemOrder"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("ItemCancel") = CType(Rptr.Items(cnt).FindControl("hdnItemCancel"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("GenericName") = CType(Rptr.Items(cnt).FindControl("hdnGenName"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("GenericCode") = CType(Rptr.Items(cnt).FindControl("hdnGenCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("MedName") = CType(Rptr.Items(cnt).FindControl("hdnMedName"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("MedCode") = CType(Rptr.Items(cnt).FindControl("hdnMedCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("MedCateg") = CType(Rptr.Items(cnt).FindControl("hdnMedCateg"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("MedStrength") = CType(Rptr.Items(cnt).FindControl("hdnStrength"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("QtyUomCode") = CType(Rptr.Items(cnt).FindControl("hdnUomCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("QtyUom") = CType(Rptr.Items(cnt).FindControl("hdnUom"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("Dosage") = CType(Rptr.Items(cnt).FindControl("hdnDosage"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("DosageCode") = CType(Rptr.Items(cnt).FindControl("hdnDosageCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("DosageDSCode") = CType(Rptr.Items(cnt).FindControl("hdnDosageDSCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("DosageTime") = CType(Rptr.Items(cnt).FindControl("hdnDosageTime"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("DosageQty") = CType(Rptr.Items(cnt).FindControl("hdnDosageQty"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("Route") = CType(Rptr.Items(cnt).FindControl("hdnRoute"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("RouteCode") = CType(Rptr.Items(cnt).FindControl("hdnRouteCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("Qty") = CType(Rptr.Items(cnt).FindControl("hdnQty"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("Time") = CType(Rptr.Items(cnt).FindControl("hdnTime"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("Remarks") = CType(Rptr.Items(cnt).FindControl("hdnRemark"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("RemarksCode") = CType(Rptr.Items(cnt).FindControl("hdnRemarkCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("Day") = CType(Rptr.Items(cnt).FindControl("hdnDay"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("PeriodType") = CType(Rptr.Items(cnt).FindControl("hdnPeriodType"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("Total") = CType(Rptr.Items(cnt).FindControl("hdnTotal"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("Status") = CType(Rptr.Items(cnt).FindControl("hdnStatus"), System.Web.UI.HtmlControls.HtmlInputHidden).Value

                        DR_Temp("Mark") = CType(Rptr.Items(cnt).FindControl("hdnMark"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("External") = CType(Rptr.Items(cnt).FindControl("hdnExternal"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("OnceOnly") = CType(Rptr.Items(cnt).FindControl("hdnOnceOnly"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("PdcSlno") = CType(Rptr.Items(cnt).FindControl("hdnPdcSlno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        ' Reject is stored as the checkbox state, "True" or "False". Verify is
                        ' stored as "Y" or "N", the same form that hdnfootVerify carries.
                        DR_Temp("Reject") = CType(Rptr.Items(cnt).FindControl("hdnReject"), System.Web.UI.HtmlControls.HtmlInputCheckBox).Checked
                        DR_Temp("RejectRemarks") = CType(Rptr.Items(cnt).FindControl("hdnRejectRemarks"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("Verify") = IIf(CType(Rptr.Items(cnt).FindControl("hdnVerify"), System.Web.UI.HtmlControls.HtmlInputCheckBox).Checked = True, "Y", "N")
                        ' Tracks the highest ItemSlno so a new row can take the next one. For
                        ' example, items 1, 2 and 5 give a new ItemSlno of 6. An empty or
                        ' non-numeric hdnItemId makes CInt throw; the exception is logged and
                        ' nothing is rebound.
                        maxItemSlno = Math.Max(maxItemSlno, CInt(DR_Temp("ItemSlno")))
                        DT_Temp.Rows.Add(DR_Temp)
                    Next
                    Rptr = Nothing

                    Cntrl = Rptr_DrugSchedule.Controls(Rptr_DrugSchedule.Controls.Count - 1).Controls(0)

                    ' The footer's item number decides the case. If it matches a rebuilt row
                    ' (EditRow filled it), that row is updated in place; an empty value after
                    ' ClearTxt matches no row. The value is placed straight into the filter text.
                    If DT_Temp.Select("ItemSlno='" & CType(Cntrl.FindControl("hdn_FooterItemSlno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value & "'").Count <> 0 Then
                        DR_Temp = DT_Temp.Select("ItemSlno='" & CType(Cntrl.FindControl("hdn_FooterItemSlno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value & "'").FirstOrDefault()
                    Else
                        ' A new row is allowed only when no row with ItemCancel other than C
                        ' already has the same MedCode and GenericCode, so a drug that was deleted
                        ' can be added again. Slno and ItemSlno both continue after the rebuilt
                        ' rows.
                        If DT_Temp.Select("MedCode='" & CType(Cntrl.FindControl("hdn_FooterMedCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value & "' AND GenericCode='" & CType(Cntrl.FindControl("hdn_FooterGenericCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value & "' AND ItemCancel<>'C'").Count = 0 Then
                            DR_Temp = DT_Temp.NewRow
                            slno += 1
                            DR_Temp("SlNo") = slno
                            DR_Temp("ItemSlno") = maxItemSlno + 1
                        Else
                            Dgen.RunScript(Me, "ShowError('Warning','Entry already added');", False)
                            CType(Cntrl.FindControl("txt_FooterMedName"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
                            ' On a duplicate the table is emptied and the handler exits without
                            ' rebinding, so the repeater keeps the items that were posted.
                            DT_Temp.Clear()
                            Dgen.RunScript(Me, "ResetRepeaters()", False)
                            Exit Sub
                        End If
                    End If
                    ' For an edited row DR_Temp already belongs to DT_Temp, so these assignments
                    ' change that row directly. For a new row they fill the detached row before it
                    ' is added below.
                    DR_Temp("DbSerialNo") = CType(Cntrl.FindControl("hdn_FooterDbSerialNo"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    DR_Temp("ItemCancel") = CType(Cntrl.FindControl("hdn_FooterItemCancel"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    DR_Temp("ItemOrder") = CType(Cntrl.FindControl("hdn_FooterItemOrder"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    DR_Temp("GenericName") = CType(Cntrl.FindControl("txt_FooterGenericType"), System.Web.UI.HtmlControls.HtmlInputText).Value
                    DR_Temp("GenericCode") = CType(Cntrl.FindControl("hdn_FooterGenericCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    DR_Temp("MedName") = CType(Cntrl.FindControl("txt_FooterMedName"), System.Web.UI.HtmlControls.HtmlInputText).Value
                    DR_Temp("MedCode") = CType(Cntrl.FindControl("hdn_FooterMedCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    DR_Temp("MedCateg") = CType(Cntrl.FindControl("hdn_FooterCateg"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    DR_Temp("MedStrength") = CType(Cntrl.FindControl("txt_FooterStrength"), System.Web.UI.HtmlControls.HtmlInputText).Value
                    DR_Temp("QtyUomCode") = CType(Cntrl.FindControl("hdn_FooterUomCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    DR_Temp("QtyUom") = CType(Cntrl.FindControl("txt_FooterUom"), System.Web.UI.HtmlControls.HtmlInputText).Value
                    DR_Temp("Dosage") = CType(Cntrl.FindControl("txt_FooterDosage"), System.Web.UI.HtmlControls.HtmlInputText).Value
                    DR_Temp("DosageCode") = CType(Cntrl.FindControl("hdn_FooterDosageCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    DR_Temp("DosageDSCode") = CType(Cntrl.FindControl("hdn_FooterDosageDSCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    DR_Temp("DosageTime") = CType(Cntrl.FindControl("hdn_FooterDoseTime"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    DR_Temp("DosageQty") = CType(Cntrl.FindControl("hdn_FooterDoseQty"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    DR_Temp("Route") = CType(Cntrl.FindControl("txt_FooterRoute"), System.Web.UI.HtmlControls.HtmlInputText).Value
                    DR_Temp("RouteCode") = CType(Cntrl.FindControl("hdn_FooterRouteCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    DR_Temp("Qty") = CType(Cntrl.FindControl("txt_FooterQty"), System.Web.UI.HtmlControls.HtmlInputText).Value
                    DR_Temp("Time") = CType(Cntrl.FindControl("txt_FooterTime"), System.Web.UI.HtmlControls.HtmlInputText).Value
                    DR_Temp("Remarks") = CType(Cntrl.FindControl("txtArea_FooterRemarks"), System.Web.UI.HtmlControls.HtmlInputText).Value
                    DR_Temp("RemarksCode") = CType(Cntrl.FindControl("hdn_FooterRemarksCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    DR_Temp("Day") = CType(Cntrl.FindControl("txt_FooterDay"), System.Web.UI.HtmlControls.HtmlInputText).Value
                    DR_Temp("PeriodType") = CType(Cntrl.FindControl("cmdPeriodType"), System.Web.UI.HtmlControls.HtmlSelect).Value
                    DR_Temp("Total") = CType(Cntrl.FindControl("txt_FooterTotal"), System.Web.UI.HtmlControls.HtmlInputText).Value
                    DR_Temp("Status") = CType(Cntrl.FindControl("sel_FooterStatus"), System.Web.UI.HtmlControls.HtmlSelect).Value
                    ' Mark, External and OnceOnly are stored as "True" or "False", and SaveData
                    ' later casts them back to Boolean. Verify takes the Y or N that EditRow put
                    ' into hdnfootVerify.
                    DR_Temp("Mark") = CType(Cntrl.FindControl("chk_FooterMark"), System.Web.UI.HtmlControls.HtmlInputCheckBox).Checked
                    DR_Temp("External") = CType(Cntrl.FindControl("chk_FooterExtrMed"), System.Web.UI.HtmlControls.HtmlInputCheckBox).Checked
                    DR_Temp("OnceOnly") = CType(Cntrl.FindControl("chk_FooterOneTime"), System.Web.UI.HtmlControls.HtmlInputCheckBox).Checked
                    DR_Temp("Reject") = CType(Cntrl.FindControl("chk_FooterReject"), System.Web.UI.HtmlControls.HtmlInputCheckBox).Checked
                    DR_Temp("RejectRemarks") = CType(Cntrl.FindControl("hdnfootRejectRemarks"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    DR_Temp("Verify") = CType(Cntrl.FindControl("hdnfootVerify"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    ' A new row passed the duplicate check above, so it is added here. An edited
                    ' row keeps its codes unless they were changed, so the same filter finds it
                    ' and it is not added a second time.
                    If DT_Temp.Select("MedCode='" & CType(Cntrl.FindControl("hdn_FooterMedCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value & "' AND GenericCode='" & CType(Cntrl.FindControl("hdn_FooterGenericCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value & "' AND ItemCancel<>'C'").Count = 0 Then
                        DT_Temp.Rows.Add(DR_Temp)
                    End If
                    Cntrl = Nothing
                    ' Rebinding recreates every item and the footer, so the footer has to be
                    ' looked up again afterwards; the Cntrl reference taken before the bind is not
                    ' reused.
                    DT_Temp.AcceptChanges()
                    Rptr_DrugSchedule.DataSource = DT_Temp
                    Rptr_DrugSchedule.DataBind()
                    Cntrl = Rptr_DrugSchedule.Controls(Rptr_DrugSchedule.Controls.Count - 1).Controls(0)
                    ' The recreated footer gets the current time in "hh:mm tt" invariant form, the
                    ' same format that SaveData and btnDosage parse. Focus then moves to the brand
                    ' field for the next entry.
                    CType(Cntrl.FindControl("txt_FooterTime"), System.Web.UI.HtmlControls.HtmlInputText).Value = DateTime.Now.ToString("hh:mm tt", CultureInfo.InvariantCulture)
                    Cntrl = Nothing
                    Rptr_DrugSchedule.Controls(Rptr_DrugSchedule.Controls.Count - 1).Controls(0).FindControl("txt_FooterMedName").Focus()
                ' Nothing is rebound here; the matching item's values are only copied into the
                ' footer, so the other items keep their posted state. Putting the item id into
                ' hdn_FooterItemSlno is what makes the next AddRow update this row instead of
                ' adding a new one.
                Case "EditRow"
                    RunScript("$('#trFooterSchedule').show();", True)
                    Dim Rptr As Repeater
                    Dim Cntrl As Control
                    Rptr = Rptr_DrugSchedule
                    DT_Temp.Clear()
                    For cnt As Integer = 0 To Rptr_DrugSchedule.Items.Count - 1
                        ' CommandArgument is compared with each item's hdnItemId. If none matches,
                        ' the footer is left unchanged.
                        If e.CommandArgument = CType(Rptr.Items(cnt).FindControl("hdnItemId"), System.Web.UI.HtmlControls.HtmlInputHidden).Value Then
                            Cntrl = Rptr_DrugSchedule.Controls(Rptr_DrugSchedule.Controls.Count - 1).Controls(0)
                            CType(Cntrl.FindControl("hdn_FooterItemSlno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(Rptr_DrugSchedule.Items(cnt).FindControl("hdnItemId"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(Cntrl.FindControl("hdn_FooterDbSerialNo"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(Rptr_DrugSchedule.Items(cnt).FindControl("hdnDBSerialNo"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(Cntrl.FindControl("hdn_FooterItemCancel"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(Rptr_DrugSchedule.Items(cnt).FindControl("hdnItemCancel"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(Cntrl.FindControl("hdn_FooterItemOrder"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(Rptr_DrugSchedule.Items(cnt).FindControl("hdnItemOrder"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(Cntrl.FindControl("txt_FooterGenericType"), System.Web.UI.HtmlControls.HtmlInputText).Value = CType(Rptr_DrugSchedule.Items(cnt).FindControl("hdnGenName"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(Cntrl.FindControl("hdn_FooterGenericCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(Rptr_DrugSchedule.Items(cnt).FindControl("hdnGenCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(Cntrl.FindControl("txt_FooterMedName"), System.Web.UI.HtmlControls.HtmlInputText).Value = CType(Rptr_DrugSchedule.Items(cnt).FindControl("hdnMedName"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(Cntrl.FindControl("hdn_FooterMedCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(Rptr_DrugSchedule.Items(cnt).FindControl("hdnMedCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(Cntrl.FindControl("hdn_FooterCateg"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(Rptr_DrugSchedule.Items(cnt).FindControl("hdnMedCateg"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(Cntrl.FindControl("txt_FooterStrength"), System.Web.UI.HtmlControls.HtmlInputText).Value = CType(Rptr_DrugSchedule.Items(cnt).FindControl("hdnStrength"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(Cntrl.FindControl("hdn_FooterUomCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(Rptr_DrugSchedule.Items(cnt).FindControl("hdnUomCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(Cntrl.FindControl("txt_FooterUom"), System.Web.UI.HtmlControls.HtmlInputText).Value = CType(Rptr_DrugSchedule.Items(cnt).FindControl("hdnUom"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(Cntrl.FindControl("txt_FooterDosage"), System.Web.UI.HtmlControls.HtmlInputText).Value = CType(Rptr_DrugSchedule.Items(cnt).FindControl("hdnDosage"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(Cntrl.FindControl("hdn_FooterDosageCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(Rptr_DrugSchedule.Items(cnt).FindControl("hdnDosageCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(Cntrl.FindControl("hdn_FooterDosageDSCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(Rptr_DrugSchedule.Items(cnt).FindControl("hdnDosageDSCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(Cntrl.FindControl("hdn_FooterDoseTime"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(Rptr_DrugSchedule.Items(cnt).FindControl("hdnDosageTime"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(Cntrl.FindControl("hdn_FooterDoseQty"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(Rptr_DrugSchedule.Items(cnt).FindControl("hdnDosageQty"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(Cntrl.FindControl("txt_FooterRoute"), System.Web.UI.HtmlControls.HtmlInputText).Value = CType(Rptr_DrugSchedule.Items(cnt).FindControl("hdnRoute"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(Cntrl.FindControl("hdn_FooterRouteCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(Rptr_DrugSchedule.Items(cnt).FindControl("hdnRouteCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(Cntrl.FindControl("txt_FooterQty"), System.Web.UI.HtmlControls.HtmlInputText).Value = CType(Rptr_DrugSchedule.Items(cnt).FindControl("hdnQty"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(Cntrl.FindControl("txt_FooterTime"), System.Web.UI.HtmlControls.HtmlInputText).Value = CType(Rptr_DrugSchedule.Items(cnt).FindControl("hdnTime"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(Cntrl.FindControl("txtArea_FooterRemarks"), System.Web.UI.HtmlControls.HtmlInputText).Value = CType(Rptr_DrugSchedule.Items(cnt).FindControl("hdnRemark"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(Cntrl.FindControl("hdn_FooterRemarksCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(Rptr_DrugSchedule.Items(cnt).FindControl("hdnRemarkCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(Cntrl.FindControl("txt_FooterDay"), System.Web.UI.HtmlControls.HtmlInputText).Value = CType(Rptr_DrugSchedule.Items(cnt).FindControl("hdnDay"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(Cntrl.FindControl("cmdPeriodType"), System.Web.UI.HtmlControls.HtmlSelect).Value = CType(Rptr_DrugSchedule.Items(cnt).FindControl("hdnPeriodType"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(Cntrl.FindControl("txt_FooterTotal"), System.Web.UI.HtmlControls.HtmlInputText).Value = CType(Rptr_DrugSchedule.Items(cnt).FindControl("hdnTotal"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(Cntrl.FindControl("sel_FooterStatus"), System.Web.UI.HtmlControls.HtmlSelect).Value = CType(Rptr_DrugSchedule.Items(cnt).FindControl("hdnStatus"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            ' The hidden values hold "True" or "False" text, which VB converts to
                            ' Boolean here. Any other text, empty included, raises a cast error
                            ' that is logged.
                            CType(Cntrl.FindControl("chk_FooterMark"), System.Web.UI.HtmlControls.HtmlInputCheckBox).Checked = CType(Rptr_DrugSchedule.Items(cnt).FindControl("hdnMark"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(Cntrl.FindControl("chk_FooterExtrMed"), System.Web.UI.HtmlControls.HtmlInputCheckBox).Checked = CType(Rptr_DrugSchedule.Items(cnt).FindControl("hdnExternal"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(Cntrl.FindControl("chk_FooterOneTime"), System.Web.UI.HtmlControls.HtmlInputCheckBox).Checked = CType(Rptr_DrugSchedule.Items(cnt).FindControl("hdnOnceOnly"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            ' The PDC serial goes into its own footer field, hdnfootPdcSlno, which
                            ' AddRow does not read back.
                            CType(Cntrl.FindControl("hdnfootPdcSlno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(Rptr_DrugSchedule.Items(cnt).FindControl("hdnPdcSlno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(Cntrl.FindControl("chk_FooterReject"), System.Web.UI.HtmlControls.HtmlInputCheckBox).Checked = CType(Rptr_DrugSchedule.Items(cnt).FindControl("hdnReject"), System.Web.UI.HtmlControls.HtmlInputCheckBox).Checked
                            CType(Cntrl.FindControl("hdnfootRejectRemarks"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(Rptr_DrugSchedule.Items(cnt).FindControl("hdnRejectRemarks"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            ' The Verify checkbox state is turned into Y or N so that AddRow can
                            ' copy it back unchanged into the Verify column.
                            CType(Cntrl.FindControl("hdnfootVerify"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = IIf(CType(Rptr_DrugSchedule.Items(cnt).FindControl("hdnVerify"), System.Web.UI.HtmlControls.HtmlInputCheckBox).Checked = True, "Y", "N")
                            Cntrl = Nothing
                        End If
                    Next
                    Rptr_DrugSchedule.Controls(Rptr_DrugSchedule.Controls.Count - 1).Controls(0).FindControl("txt_FooterStrength").Focus()
                    Rptr = Nothing

                ' Rebuilds the table the same way as AddRow, then marks the chosen row as
                ' cancelled with C instead of removing it. The cancelled row stays in the posted
                ' data while ItemDataBound hides it.
                Case "DeleteRow"
                    Dim Rptr As Repeater
                    Rptr = Rptr_DrugSchedule
                    DT_Temp.Clear()
                    For cnt As Integer = 0 To Rptr_DrugSchedule.Items.Count - 1
                        DR_Temp = DT_Temp.NewRow
                        slno += 1
                        DR_Temp("slno") = slno

                        DR_Temp("ItemSlno") = CType(Rptr.Items(cnt).FindControl("hdnItemId"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("DbSerialNo") = CType(Rptr.Items(cnt).FindControl("hdnDBSerialNo"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("ItemOrder") = CType(Rptr.Items(cnt).FindControl("hdnItemOrder"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("ItemCancel") = CType(Rptr.Items(cnt).FindControl("hdnItemCancel"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("GenericName") = CType(Rptr.Items(cnt).FindControl("hdnGenName"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("GenericCode") = CType(Rptr.Items(cnt).FindControl("hdnGenCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("MedName") = CType(Rptr.Items(cnt).FindControl("hdnMedName"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("MedCode") = CType(Rptr.Items(cnt).FindControl("hdnMedCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("MedCateg") = CType(Rptr.Items(cnt).FindControl("hdnMedCateg"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("MedStrength") = CType(Rptr.Items(cnt).FindControl("hdnStrength"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("QtyUomCode") = CType(Rptr.Items(cnt).FindControl("hdnUomCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("QtyUom") = CType(Rptr.Items(cnt).FindControl("hdnUom"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("Dosage") = CType(Rptr.Items(cnt).FindControl("hdnDosage"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("DosageCode") = CType(Rptr.Items(cnt).FindControl("hdnDosageCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("DosageDSCode") = CType(Rptr.Items(cnt).FindControl("hdnDosageDSCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("DosageTime") = CType(Rptr.Items(cnt).FindControl("hdnDosageTime"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("DosageQty") = CType(Rptr.Items(cnt).FindControl("hdnDosageQty"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("Route") = CType(Rptr.Items(cnt).FindControl("hdnRoute"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("RouteCode") = CType(Rptr.Items(cnt).FindControl("hdnRouteCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("Qty") = CType(Rptr.Items(cnt).FindControl("hdnQty"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("Time") = CType(Rptr.Items(cnt).FindControl("hdnTime"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("Remarks") = CType(Rptr.Items(cnt).FindControl("hdnRemark"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("RemarksCode") = CType(Rptr.Items(cnt).FindControl("hdnRemarkCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("Day") = CType(Rptr.Items(cnt).FindControl("hdnDay"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("PeriodType") = CType(Rptr.Items(cnt).FindControl("hdnPeriodType"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("Total") = CType(Rptr.Items(cnt).FindControl("hdnTotal"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("Status") = CType(Rptr.Items(cnt).FindControl("hdnStatus"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("Mark") = CType(Rptr.Items(cnt).FindControl("hdnMark"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("External") = CType(Rptr.Items(cnt).FindControl("hdnExternal"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("OnceOnly") = CType(Rptr.Items(cnt).FindControl("hdnOnceOnly"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("PdcSlno") = CType(Rptr.Items(cnt).FindControl("hdnPdcSlno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("Reject") = CType(Rptr.Items(cnt).FindControl("hdnReject"), System.Web.UI.HtmlControls.HtmlInputCheckBox).Checked
                        DR_Temp("RejectRemarks") = CType(Rptr.Items(cnt).FindControl("hdnRejectRemarks"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        DR_Temp("Verify") = IIf(CType(Rptr.Items(cnt).FindControl("hdnVerify"), System.Web.UI.HtmlControls.HtmlInputCheckBox).Checked = True, "Y", "N")
                        maxItemSlno = CInt(DR_Temp("ItemSlno"))
                        DT_Temp.Rows.Add(DR_Temp)
                    Next
                    Rptr = Nothing
                    ' The row is looked up by the ItemSlno passed as CommandArgument. If no row
                    ' matches, FirstOrDefault returns Nothing, the next line throws, and the
                    ' exception is logged without rebinding.
                    DR_Temp = DT_Temp.Select("ItemSlno='" & e.CommandArgument.ToString & "'").FirstOrDefault
                    DR_Temp("ItemCancel") = "C"
                    DT_Temp.AcceptChanges()
                    Rptr_DrugSchedule.DataSource = DT_Temp
                    Rptr_DrugSchedule.DataBind()
                ' Resets the footer to its defaults: fields empty, time set to now, period type D,
                ' Mark checked, the external and once-only boxes cleared. Clearing
                ' hdn_FooterItemSlno means the next AddRow creates a new row instead of updating
                ' one.
                Case "ClearTxt"

                    Dim Cntrl As Control
                    Cntrl = Rptr_DrugSchedule.Controls(Rptr_DrugSchedule.Controls.Count - 1).Controls(0)
                    CType(Cntrl.FindControl("hdn_FooterItemSlno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = ""
                    CType(Cntrl.FindControl("hdn_FooterDbSerialNo"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = ""
                    CType(Cntrl.FindControl("hdn_FooterItemCancel"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = ""
                    CType(Cntrl.FindControl("hdn_FooterItemOrder"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = ""
                    CType(Cntrl.FindControl("txt_FooterGenericType"), System.Web.UI.HtmlControls.HtmlInputText).Value = ""
                    CType(Cntrl.FindControl("hdn_FooterGenericCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = ""
                    CType(Cntrl.FindControl("txt_FooterMedName"), System.Web.UI.HtmlControls.HtmlInputText).Value = ""
                    CType(Cntrl.FindControl("hdn_FooterMedCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = ""
                    CType(Cntrl.FindControl("txt_FooterStrength"), System.Web.UI.HtmlControls.HtmlInputText).Value = ""
                    CType(Cntrl.FindControl("txt_FooterUom"), System.Web.UI.HtmlControls.HtmlInputText).Value = ""
                    CType(Cntrl.FindControl("hdn_FooterUomCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = ""
                    CType(Cntrl.FindControl("hdn_FooterCateg"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = ""
                    CType(Cntrl.FindControl("txt_FooterDosage"), System.Web.UI.HtmlControls.HtmlInputText).Value = ""
                    CType(Cntrl.FindControl("hdn_FooterDosageCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = ""
                    CType(Cntrl.FindControl("hdn_FooterDosageDSCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = ""
                    CType(Cntrl.FindControl("hdn_FooterDoseTime"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = ""
                    CType(Cntrl.FindControl("hdn_FooterDoseQty"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = ""
                    CType(Cntrl.FindControl("txt_FooterRoute"), System.Web.UI.HtmlControls.HtmlInputText).Value = ""
                    CType(Cntrl.FindControl("hdn_FooterRouteCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = ""
                    CType(Cntrl.FindControl("txt_FooterQty"), System.Web.UI.HtmlControls.HtmlInputText).Value = ""
                    CType(Cntrl.FindControl("txt_FooterTime"), System.Web.UI.HtmlControls.HtmlInputText).Value = DateTime.Now.ToString("hh:mm tt", CultureInfo.InvariantCulture)
                    CType(Cntrl.FindControl("txtArea_FooterRemarks"), System.Web.UI.HtmlControls.HtmlInputText).Value = ""
                    CType(Cntrl.FindControl("hdn_FooterRemarksCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = ""
                    CType(Cntrl.FindControl("txt_FooterDay"), System.Web.UI.HtmlControls.HtmlInputText).Value = ""
                    CType(Cntrl.FindControl("cmdPeriodType"), System.Web.UI.HtmlControls.HtmlSelect).Value = "D"
                    CType(Cntrl.FindControl("txt_FooterTotal"), System.Web.UI.HtmlControls.HtmlInputText).Value = ""
                    CType(Cntrl.FindControl("sel_FooterStatus"), System.Web.UI.HtmlControls.HtmlSelect).Value = ""
                    CType(Cntrl.FindControl("chk_FooterMark"), System.Web.UI.HtmlControls.HtmlInputCheckBox).Checked = True
                    CType(Cntrl.FindControl("chk_FooterExtrMed"), System.Web.UI.HtmlControls.HtmlInputCheckBox).Checked = False
                    CType(Cntrl.FindControl("chk_FooterOneTime"), System.Web.UI.HtmlControls.HtmlInputCheckBox).Checked = False
                    Cntrl = Nothing
                Case "btnDosage"
                    RunScript("$('#trFooterSchedule').show();", True)
                    Dim Cnt As Control
                    Cnt = Rptr_DrugSchedule.Controls(Rptr_DrugSchedule.Controls.Count - 1).Controls(0)
                    If CType(Cnt.FindControl("hdn_FooterCateg"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "I" Then
                        Dim DtDosageTimeSplit As New DataTable
                        DtDosageTimeSplit.Columns.Add("ItemSlno")
                        DtDosageTimeSplit.Columns.Add("ItemTime")
                        ' Created before the branch so the empty-JSON path below can fill and add
                        ' this same row.
                        Dim drDosageTimeSplit As DataRow = DtDosageTimeSplit.NewRow
                        Dim TimeList As New List(Of DateTime)
                        Dim Json As JavaScriptSerializer
                        If Not String.IsNullOrEmpty(CType(Cnt.FindControl("hdn_FooterDoseTime"), System.Web.UI.HtmlControls.HtmlInputHidden).Value) Then
                            Json = New JavaScriptSerializer()
                            ' hdn_FooterDoseTime must hold a JSON array that JavaScriptSerializer
                            ' can read as DateTime values. Each entry becomes a row numbered from
                            ' 1 and formatted as hh:mm tt.
                            TimeList = Json.Deserialize(Of List(Of DateTime))(CType(Cnt.FindControl("hdn_FooterDoseTime"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)
                            For i = 0 To TimeList.Count - 1
                                drDosageTimeSplit = DtDosageTimeSplit.NewRow
                                drDosageTimeSplit("ItemSlno") = i + 1
                                drDosageTimeSplit("ItemTime") = TimeList(i).ToString("hh:mm tt", CultureInfo.InvariantCulture)
                                DtDosageTimeSplit.Rows.Add(drDosageTimeSplit)
                            Next
                        Else
                            ' With no saved times, a single slot is shown at the current time.
                            drDosageTimeSplit("ItemSlno") = "1"
                            drDosageTimeSplit("ItemTime") = DateTime.Now.ToString("hh:mm tt", CultureInfo.InvariantCulture)
                            DtDosageTimeSplit.Rows.Add(drDosageTimeSplit)

                        End If
                        rptr_InsulineDropFreqTime.DataSource = DtDosageTimeSplit
                        rptr_InsulineDropFreqTime.DataBind()
                        txtinsulDropDosage.Value = CType(Cnt.FindControl("txt_FooterDosage"), System.Web.UI.HtmlControls.HtmlInputText).Value
                        CType(Cnt.FindControl("txt_FooterTotal"), System.Web.UI.HtmlControls.HtmlInputText).Value = "1"
                    Else
                        Dim dtRepDataReader As DataTableReader
                        Dim DtDosageTimeSplit As New DataTable
                        DtDosageTimeSplit.Columns.Add("FreqId")
                        DtDosageTimeSplit.Columns.Add("FreqName")
                        DtDosageTimeSplit.Columns.Add("FreqTime")
                        Dim FreqId As String
                        ' Without a frequency code the split table stays empty, so Rptr_TimeTable
                        ' is bound with no rows.
                        If Not String.IsNullOrEmpty(CType(Cnt.FindControl("hdn_FooterDosageCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value) Then
                            Dim obj As New Cylaza.Mediware.CAS.Domain.DrugBLL
                            FreqId = CType(Cnt.FindControl("hdn_FooterDosageCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value.Trim
                            dtRepDataReader = obj.GetDosageTimeSplit(FreqId).CreateDataReader
                            DtDosageTimeSplit.Clear()
                            Dim freqSlNo As Integer = 0
                            Dim drDosageTimeSplit As DataRow
                            Dim TimeList As New List(Of DateTime)
                            Dim Json As JavaScriptSerializer
                            Dim rqt As DateTime
                            Json = New JavaScriptSerializer()
                            ' Saved times take priority over computed ones. They are read by slot
                            ' index, so the saved list needs at least as many entries as the split
                            ' returns; a shorter list throws and the exception is logged.
                            If Not String.IsNullOrEmpty(CType(Cnt.FindControl("hdn_FooterDoseTime"), System.Web.UI.HtmlControls.HtmlInputHidden).Value) Then
                                TimeList = Json.Deserialize(Of List(Of DateTime))(CType(Cnt.FindControl("hdn_FooterDoseTime"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)
                            End If

                            ' The prescription time is upper-cased here and then joined to today's
                            ' date for parsing with the pattern "dd/MM/yyyy hh:mm tt".
                            Dim PresTime As String = CType(Cnt.FindControl("txt_FooterTime"), System.Web.UI.HtmlControls.HtmlInputText).Value.ToUpper
                            Dim ListString As New ArrayList
                            While dtRepDataReader.Read
                                drDosageTimeSplit = DtDosageTimeSplit.NewRow
                                drDosageTimeSplit("FreqId") = freqSlNo
                                drDosageTimeSplit("FreqName") = dtRepDataReader("FMC_DESC")
                                If TimeList.Count > 0 Then
                                    drDosageTimeSplit("FreqTime") = TimeList.Item(freqSlNo).ToString("hh:mm tt", CultureInfo.InvariantCulture)
                                Else
                                    ' The first slot takes the prescription time, and each later
                                    ' slot adds hdn_FooterDoseQty hours to the previous one. With
                                    ' 08:00 AM, 6 and three rows the slots are 08:00 AM, 02:00 PM
                                    ' and 08:00 PM. A fourth slot would wrap to 02:00 AM because
                                    ' only the time is kept.
                                    If freqSlNo > 0 Then
                                        Dgen.ConvertToDate(DateTime.Today.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture) & " " & PresTime, rqt, "dd/MM/yyyy hh:mm tt")
                                        rqt = rqt.AddHours(Val(CType(Cnt.FindControl("hdn_FooterDoseQty"), System.Web.UI.HtmlControls.HtmlInputHidden).Value))
                                        PresTime = rqt.ToString("hh:mm tt", CultureInfo.InvariantCulture)
                                        drDosageTimeSplit("FreqTime") = PresTime
                                    Else
                                        drDosageTimeSplit("FreqTime") = PresTime
                                    End If
                                End If
                                ' Every slot time is collected and serialized back into
                                ' hdn_FooterDoseTime, so the next open of the popup and the next
                                ' AddRow see these times.
                                ListString.Add(drDosageTimeSplit("FreqTime"))
                                freqSlNo += 1
                                DtDosageTimeSplit.Rows.Add(drDosageTimeSplit)
                            End While
                            Dim JsonString As String = Json.Serialize(ListString)
                            CType(Cnt.FindControl("hdn_FooterDoseTime"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = JsonString
                        End If

                        Rptr_TimeTable.DataSource = DtDosageTimeSplit
                        Rptr_TimeTable.DataBind()
                        ' hdnActionState tells the page which popup is open.
                        hdnActionState.Value = "FreqencyTimeSet"
                        GenFun.RunScript(Me, "FrequenctSetDiv();", True)
                        ' FrequenctSetDiv has just been registered with the document.ready
                        ' wrapper, so this flag stops the second registration below.
                        noNeedOfSuffle = True
                    End If
                    If CType(Cnt.FindControl("hdn_FooterCateg"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "I" Then
                        hdnActionState.Value = "InsulDropFreqencyTimeSet"
                        GenFun.RunScript(Me, "InsulDropFrequenctSetDiv()", False)
                    Else
                        hdnActionState.Value = "FreqencyTimeSet"
                        If noNeedOfSuffle = False Then
                            GenFun.RunScript(Me, "FrequenctSetDiv()", False)
                        End If
                    End If
                    Cnt = Nothing
            End Select
            ' Every command that reaches this point re-registers ResetRepeaters and ShowDialog, so
            ' the dialog stays open after the postback.
            GenFun.RunScript(Me, "ResetRepeaters();", False)
            GenFun.RunScript(Me, "ShowDialog();", False)
        Catch ex As Exception
            GenFun.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl(), ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Opens the schedule dialog for one pending patient. The patient's items are loaded only while
    ''' hdnListDisplay is N, and that value is then switched to Y. Any other value just reopens the
    ''' dialog with the footer row shown and loads nothing.
    ''' </summary>
    Protected Sub rptPendingList_ItemCommand(source As Object, e As RepeaterCommandEventArgs) Handles rptPendingList.ItemCommand
        Dim General As New GenFunction
        Dim DtList As New DataTable
        Dim obj As New Cylaza.Mediware.CAS.Domain.DrugBLL
        Try
            Select Case e.CommandName
                Case "ShowList"
                    If hdnListDisplay.Value = "N" Then
                        hdnListDisplay.Value = "Y"
                        ' The argument is split on underscores into IpNo, name, DoCode, PatNo and
                        ' a dd/MM/yyyy date, in that order. A name that contains an underscore
                        ' shifts every later part, so Ar(2) would receive the rest of the name.
                        Dim Ar() = e.CommandArgument.ToString.Split("_")
                        ' IpNo_PatName_DoCode_PatNo_FDATE
                        Dim FrmDate As DateTime
                        ' The date text is converted with the dd/MM/yyyy pattern and used as the
                        ' start date for the detail query.
                        General.ConvertToDate(Ar(4), FrmDate, "dd/MM/yyyy")
                        DtList = obj.GetBroghtDrugMedicineDetails(Ar(0), FrmDate, "")
                        If DtList.Rows.Count > 0 Then
                            ' With Module WE only rows that are already verified or rejected are
                            ' shown, and the approve button is enabled only if one of them is
                            ' verified. Every other module shows only rows that are neither
                            ' verified nor rejected. When the filter matches nothing, the repeater
                            ' is not rebound.
                            If Request("Module") = "WE" Then
                                If DtList.Select("Verify='Y' or reject='True'", "").Length > 0 Then
                                    Rptr_DrugSchedule.DataSource = DtList.Select("Verify='Y' or reject='True'", "")
                                    Rptr_DrugSchedule.DataBind()
                                End If
                                BtnSchApprove.Enabled = DtList.Select("Verify='Y'", "").Length > 0
                            Else
                                If DtList.Select("Verify='N' and reject='False'", "").Length > 0 Then
                                    Rptr_DrugSchedule.DataSource = DtList.Select("Verify='N' and reject='False'", "")
                                    Rptr_DrugSchedule.DataBind()
                                End If
                            End If
                            ' The patient's codes are stored in hidden fields only when rows were
                            ' found. SaveData reads hdnIpNo, hdnPatientNo and hdnDoCode from here.
                            RunScript("ShowDialog();", False)
                            lblid.InnerText = Ar(3)
                            lblname.InnerText = Ar(1)
                            hdnPatientNo.Value = Ar(3)
                            hdnDoCode.Value = Ar(2)
                            hdnIpNo.Value = Ar(0)
                        End If
                    Else
                        RunScript("ShowDialog();$('#trFooterSchedule').show();", False)
                    End If
            End Select
        Catch ex As Exception
            General.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl(), ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Builds a schedule DTO from the hidden patient fields and the session, adds one item for each
    ''' row with Verify or Reject checked, and passes it to InsertDrugScheduling. Returns True only
    ''' after a successful insert, which also reloads the list. With nothing checked it warns and
    ''' returns False. A failed insert shows an error and falls through to End Function, returning
    ''' False.
    ''' </summary>
    Public Function SaveData() As Boolean
        Dim objDrugSchedule As New Cylaza.Mediware.CAS.Core.DrugScheduleMasterDto
        Dim General As New GenFunction
        Dim ErrorMsg As String = ""
        Dim blnSaveStatus As Boolean = False
        Try
            objDrugSchedule.DO_CODE = hdnDoCode.Value
            objDrugSchedule.IP_NO = hdnIpNo.Value
            objDrugSchedule.PT_NO = hdnPatientNo.Value
            objDrugSchedule.US_CODE = Session("UserCode")
            objDrugSchedule.OU_CODE = ""
            objDrugSchedule.MultiHospitalCode = Session("HoCode")
            objDrugSchedule.ScheduleDate = Date.Now
            ' In PB mode the record is flagged as verified, not approved, and the brought-drug
            ' schedule flag is set to N. Every other module flags it as approved with the flag set
            ' to Y and leaves the verify flag unset.
            If Request("Module") = "PB" Then
                objDrugSchedule.DrugScheduleApprove = "N"
                objDrugSchedule.DrugScheduleVerify = "Y"
                objDrugSchedule.EnableBroughtDrugSchedule = "N"
            Else
                objDrugSchedule.DrugScheduleApprove = "Y"
                objDrugSchedule.EnableBroughtDrugSchedule = "Y"
            End If
            Dim Rptr As Repeater
            Dim objDrugScheduleItem As Cylaza.Mediware.CAS.Core.DrugScheduleItem
            Rptr = Rptr_DrugSchedule
            For cnt As Integer = 0 To Rptr_DrugSchedule.Items.Count - 1
                ' A row is included if either its verify or its reject checkbox is checked. Or
                ' (not OrElse) evaluates both lookups, so both controls must exist in every item.
                If CType(Rptr.Items(cnt).FindControl("hdnVerify"), System.Web.UI.HtmlControls.HtmlInputCheckBox).Checked = True Or CType(Rptr.Items(cnt).FindControl("hdnReject"), System.Web.UI.HtmlControls.HtmlInputCheckBox).Checked = True Then
                    blnSaveStatus = True
                    objDrugScheduleItem = New Cylaza.Mediware.CAS.Core.DrugScheduleItem
                    objDrugScheduleItem.GenCode = CType(Rptr.Items(cnt).FindControl("hdnGenCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    objDrugScheduleItem.ItemCode = CType(Rptr.Items(cnt).FindControl("hdnMedCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    objDrugScheduleItem.DosageDesc = CType(Rptr.Items(cnt).FindControl("hdnDosage"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    objDrugScheduleItem.DosageMastDSCode = CType(Rptr.Items(cnt).FindControl("hdnDosageDSCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    objDrugScheduleItem.MedCateg = CType(Rptr.Items(cnt).FindControl("hdnMedCateg"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    objDrugScheduleItem.MedStrength = CType(Rptr.Items(cnt).FindControl("hdnStrength"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    ' The UOM code is set only when it is present, so the DTO keeps its own
                    ' default when the field is blank.
                    If CType(Rptr.Items(cnt).FindControl("hdnUomCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value <> "" Then
                        objDrugScheduleItem.MedUomCode = CType(Rptr.Items(cnt).FindControl("hdnUomCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    End If
                    objDrugScheduleItem.Freqtext = CType(Rptr.Items(cnt).FindControl("hdnDosage"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    objDrugScheduleItem.FreqCode = CType(Rptr.Items(cnt).FindControl("hdnDosageCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    ' The frequency times are parsed from the JSON in hdnDosageTime only when it
                    ' is present; otherwise FreqTime keeps the DTO default.
                    If Not String.IsNullOrEmpty(CType(Rptr.Items(cnt).FindControl("hdnDosageTime"), System.Web.UI.HtmlControls.HtmlInputHidden).Value) Then
                        Dim json As New JavaScriptSerializer()
                        objDrugScheduleItem.FreqTime = json.Deserialize(Of List(Of DateTime))(CType(Rptr.Items(cnt).FindControl("hdnDosageTime"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)
                    End If
                    ' Val then CInt: "2.5" gives 2 because CInt rounds halves to even, and text
                    ' that is not numeric gives 0.
                    objDrugScheduleItem.DoseQty = CInt(Val(CType(Rptr.Items(cnt).FindControl("hdnDosageQty"), System.Web.UI.HtmlControls.HtmlInputHidden).Value))
                    objDrugScheduleItem.RouteCode = CType(Rptr.Items(cnt).FindControl("hdnRouteCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    Dim tempTime As String
                    ' Today's date is joined with the item's time text. For example "08:30 PM"
                    ' becomes today at 20:30. The time must be in hh:mm tt form, as AddRow and
                    ' ClearTxt write it.
                    tempTime = String.Format("{0} {1}", Date.Now.Date.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), CType(Rptr.Items(cnt).FindControl("hdnTime"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)
                    General.ConvertToDate(tempTime, objDrugScheduleItem.ScheduleTime, "dd/MM/yyyy hh:mm tt")
                    objDrugScheduleItem.Remarks = CType(Rptr.Items(cnt).FindControl("hdnRemark"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    objDrugScheduleItem.RemarksCode = CType(Rptr.Items(cnt).FindControl("hdnRemarkCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    ' A blank quantity defaults to 1. Any other text goes through Val, so
                    ' non-numeric text becomes 0.
                    If CType(Rptr.Items(cnt).FindControl("hdnQty"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "" Then
                        objDrugScheduleItem.Qty = 1
                    Else
                        objDrugScheduleItem.Qty = Val(CType(Rptr.Items(cnt).FindControl("hdnQty"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)
                    End If
                    ' A blank period defaults to 1 and a blank period type defaults to D.
                    If CType(Rptr.Items(cnt).FindControl("hdnDay"), System.Web.UI.HtmlControls.HtmlInputHidden).Value <> "" Then
                        objDrugScheduleItem.Period = Val(CType(Rptr.Items(cnt).FindControl("hdnDay"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)
                    Else
                        objDrugScheduleItem.Period = 1
                    End If
                    If CType(Rptr.Items(cnt).FindControl("hdnPeriodType"), System.Web.UI.HtmlControls.HtmlInputHidden).Value <> "" Then
                        objDrugScheduleItem.PeriodType = CType(Rptr.Items(cnt).FindControl("hdnPeriodType"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    Else
                        objDrugScheduleItem.PeriodType = "D"
                    End If
                    ' Converts the period into days. H gives the hours divided by 24, rounded up,
                    ' so 36 H gives 2. D, W and M multiply by 1, 7 and 30, so 3 W gives 21 and 2 M
                    ' gives 60. Any other type multiplies by 1.
                    Dim PeriodNoDays As Integer = 1
                    'Compute and saving Periods to no of days
                    If objDrugScheduleItem.PeriodType = "H" Then
                        PeriodNoDays = 1
                    ElseIf objDrugScheduleItem.PeriodType = "D" Then
                        PeriodNoDays = 1
                    ElseIf objDrugScheduleItem.PeriodType = "W" Then
                        PeriodNoDays = 7
                    ElseIf objDrugScheduleItem.PeriodType = "M" Then
                        PeriodNoDays = 30
                    End If
                    objDrugScheduleItem.DaysToGive = CInt(IIf(objDrugScheduleItem.PeriodType = "H", Math.Ceiling(objDrugScheduleItem.Period / 24), objDrugScheduleItem.Period * PeriodNoDays))

                    ' Val turns a blank or non-numeric total into 0.
                    objDrugScheduleItem.TotalToGive = Val(CType(Rptr.Items(cnt).FindControl("hdnTotal"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)
                    objDrugScheduleItem.PresStatus = CType(Rptr.Items(cnt).FindControl("hdnStatus"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    ' These hidden values must be "True" or "False". Any other text makes the cast
                    ' throw, and the catch shows the approve error and returns False.
                    objDrugScheduleItem.DrugMarked = CType(CType(Rptr.Items(cnt).FindControl("hdnMark"), System.Web.UI.HtmlControls.HtmlInputHidden).Value, Boolean)
                    objDrugScheduleItem.ExtrnMed = CType(CType(Rptr.Items(cnt).FindControl("hdnExternal"), System.Web.UI.HtmlControls.HtmlInputHidden).Value, Boolean)
                    objDrugSchedule.BroughtDrug = True
                    objDrugScheduleItem.BroughtDrug = True
                    objDrugScheduleItem.OnceOnly = CType(CType(Rptr.Items(cnt).FindControl("hdnOnceOnly"), System.Web.UI.HtmlControls.HtmlInputHidden).Value, Boolean)
                    ' The route code is also stored as a number; a non-numeric code gives 0.
                    objDrugScheduleItem.MR_CODE = CInt(Val(CType(Rptr.Items(cnt).FindControl("hdnRouteCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value))
                    objDrugScheduleItem.PDC_SLNO = CType(Rptr.Items(cnt).FindControl("hdnPdcSlno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    objDrugScheduleItem.Itemcancel = CType(Rptr.Items(cnt).FindControl("hdnItemCancel"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    objDrugScheduleItem.Reject = IIf(CType(Rptr.Items(cnt).FindControl("hdnReject"), System.Web.UI.HtmlControls.HtmlInputCheckBox).Checked = True, "Y", "N")
                    ' Single quotes in the reject remarks are doubled before the text is passed
                    ' on.
                    objDrugScheduleItem.RejectRemarks = CType(Rptr.Items(cnt).FindControl("hdnRejectRemarks"), System.Web.UI.HtmlControls.HtmlInputHidden).Value.Replace("'", "''")
                    ' Verify and reject are sent as Y or N, taken from the checkbox states in this
                    ' response.
                    objDrugScheduleItem.verified = IIf(CType(Rptr.Items(cnt).FindControl("hdnVerify"), System.Web.UI.HtmlControls.HtmlInputCheckBox).Checked = True, "Y", "N")
                    objDrugSchedule.DrugItem.Add(objDrugScheduleItem)
                End If
            Next
            Rptr = Nothing
            If blnSaveStatus = False Then
                General.RunScript(Me, "ShowError('Warning','Select any item for Reject/Verify')", False)
                General.RunScript(Me, "ShowDialog();", False)
                Return False
            End If
            Dim obj As New Cylaza.Mediware.CAS.Domain.DrugBLL

            If objDrugSchedule.DrugItem.Count > 0 Then
                ' The second argument "N" is passed to InsertDrugScheduling as it stands.
                BtnSchApprove.Enabled = True
                If obj.InsertDrugScheduling(objDrugSchedule, "N") = True Then
                    If Request("Module") = "PB" Then
                        General.RunScript(Me, "ShowError('Info','Drug Verified')", False)
                    Else
                        General.RunScript(Me, "ShowError('Info','Drug Approved')", False)
                    End If
                    ' On success the pending list is reloaded and the detail repeater is emptied,
                    ' so saved rows leave the dialog.
                    LoadData()
                    Return True
                Else
                    General.RunScript(Me, "ShowError('Error','Error While Approve')", False)
                End If
            Else
                General.RunScript(Me, "ShowError('Warning','Invalid Action Performed [Schedule Approve List is Empty]')", False)
                General.RunScript(Me, "ShowDialog();", False)
            End If

        Catch ex As Exception
            General.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl(), ex, "", "")
            General.RunScript(Me, "ShowError('Error','Error While Approve')", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The Boolean returned by SaveData is not used; every outcome is reported to the user by the
    ''' scripts that SaveData registers.
    ''' </summary>
    Protected Sub BtnSchApprove_Click(sender As Object, e As EventArgs) Handles BtnSchApprove.Click
        SaveData()
    End Sub
    ''' <summary>
    ''' Data items whose ItemCancel is C are hidden, so deleted rows stay in the data that later
    ''' rebuilds read but are not displayed. Header and footer items skip that check.
    ''' </summary>
    Protected Sub Rptr_DrugSchedule_ItemDataBound(sender As Object, e As RepeaterItemEventArgs) Handles Rptr_DrugSchedule.ItemDataBound
        Dim General As New GenFunction
        Try
            If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
                If CType(e.Item.FindControl("hdnItemCancel"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "C" Then
                    e.Item.Visible = False
                End If
            End If
            ' This runs once for every bound item, header and footer included, and registers the
            ' mode's show/hide script each time.
            If Request("Module") = "PB" Then
                General.RunScript(Me, "$('.ClsApproval').hide();$('.ClsVerify').show();", False)
            Else
                General.RunScript(Me, "$('.ClsApproval').show();$('.ClsVerify').hide();", False)
            End If
        Catch ex As Exception
            General.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl(), ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Handles AddRow from the time-slot popup. Each txtFreqTime value is collected in display
    ''' order, serialized as a JSON array and stored in the footer's hdn_FooterDoseTime. AddRow then
    ''' copies that field into the row's DosageTime, btnDosage reads it back, and SaveData parses
    ''' it.
    ''' </summary>
    Protected Sub Rptr_TimeTable_ItemCommand(source As Object, e As RepeaterCommandEventArgs) Handles Rptr_TimeTable.ItemCommand
        Dim DtTimeChild As New DataTable
        Dim GenFun As New GenFunction

        DtTimeChild.Columns.Add("FreqId")
        DtTimeChild.Columns.Add("FreqName")
        DtTimeChild.Columns.Add("FreqTime")
        Try
            Select Case e.CommandName
                Case "AddRow"
                    Dim Json As JavaScriptSerializer
                    Dim TimeListJson As String
                    Json = New JavaScriptSerializer()
                    Dim TimeList As New ArrayList
                    For i = 0 To Rptr_TimeTable.Items.Count - 1
                        TimeList.Add(CType(Rptr_TimeTable.Items(i).FindControl("txtFreqTime"), System.Web.UI.HtmlControls.HtmlInputText).Value)
                    Next
                    TimeListJson = Json.Serialize(TimeList)
                    Dim Cntrl As Control
                    Cntrl = Rptr_DrugSchedule.Controls(Rptr_DrugSchedule.Controls.Count - 1).Controls(0)
                    CType(Cntrl.FindControl("hdn_FooterDoseTime"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = TimeListJson
                    Cntrl = Nothing
            End Select
            ' Runs for every command of this repeater: it reopens the dialog, shows the footer row
            ' and re-initializes the time pickers on the recreated inputs.
            GenFun.RunScript(Me, "ShowDialog();$('#trFooterSchedule').show();SetTimePicker();", False)
        Catch ex As Exception
            ' Errors are logged and swallowed, so the footer keeps its previous dose times if
            ' serialization fails.
            GenFun.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl(), ex, "", "")
        End Try
    End Sub

End Class
