' Builds part of the page's server control tree: the footer row of the drug-schedule repeater, the
' repeater itself, the hidden popup that holds it with its Approve button, and the data-bound
' hidden fields of a frequency template. Each builder creates one control, sets its ID and
' attributes, and returns it. Container builders call their child builders in markup order and add
' each result through IParserAccessor.AddParsedSubObject, with LiteralControl markup in between,
' so the order of calls is the order of the rendered HTML. The repeater gets its header, item and
' footer templates as delegates to builder methods, which run whenever a template is instantiated.
' DataBinding handlers copy the FreqId, FreqName and FreqTime columns of the current
' RepeaterItem's data into hidden inputs.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Globalization

Namespace ASP
    Partial Public Class emr_drugscheduleapproval_aspx
        Inherits Global.EMR_DrugScheduleApproval

        ''' <summary>
        ''' Day-count box of the footer period cell. MaxLength 2 lets the browser take at most two
        ''' characters, so "14" fits but "140" does not. Because the onkeypress attribute returns
        ''' the handler's result, a false result cancels the keystroke.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control107() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txt_FooterDay"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory ")
            ' The line break and indentation inside the style value are just whitespace to the CSS
            ' parser, so they do not change the layout.
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 20%;" & vbCrLf & "                                                    padding-left: 1px; text-align: right")
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "10")
            ctrl.MaxLength = 2
            CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numDotOnly(event);")
            Return ctrl
        End Function

        ''' <summary>
        ''' Each of these four ListItem builders supplies one option of cmdPeriodType. The
        ''' one-letter Value (H, D, W, M) is what the form posts, while Text is what the user sees.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control109() As ListItem
            Dim item As New ListItem()
            item.Value = "H"
            item.Text = "Hours"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control110() As ListItem
            Dim item As New ListItem()
            ' Selected = True makes Days the unit shown on first render. Without it the browser
            ' would preselect the first option, Hours.
            item.Selected = True
            item.Value = "D"
            item.Text = "Days"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control111() As ListItem
            Dim item As New ListItem()
            item.Value = "W"
            item.Text = "Weeks"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control112() As ListItem
            Dim item As New ListItem()
            item.Value = "M"
            item.Text = "Months"
            Return item
        End Function

        ''' <summary>
        ''' Unit dropdown that pairs with txt_FooterDay. For example, "3" with "W" describes three
        ''' weeks.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control108() As HtmlSelect
            Dim ctrl As New HtmlSelect()
            ctrl.ID = "cmdPeriodType"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 86px;")
            Dim hoursItem As ListItem = __BuildControl__control109()
            Dim daysItem, weeksItem, monthsItem As ListItem
            ' On an HtmlSelect, AddParsedSubObject appends each ListItem to Items, so the call
            ' order below fixes the option order: Hours, Days, Weeks, Months.
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(hoursItem)
            daysItem = __BuildControl__control110()
            parser.AddParsedSubObject(daysItem)
            weeksItem = __BuildControl__control111()
            parser.AddParsedSubObject(weeksItem)
            monthsItem = __BuildControl__control112()
            parser.AddParsedSubObject(monthsItem)
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the tdFooterPeriod cell, holding the day box followed by the unit select.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control106() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            cell.TemplateControl = Me
            cell.ID = "tdFooterPeriod"
            Dim dayText As HtmlInputText
            Dim periodSelect As HtmlSelect
            Dim parser As IParserAccessor = cell
            ' These whitespace literals reproduce the markup's indentation. Between inline inputs,
            ' whitespace renders as a gap, so dropping them would butt the two controls together.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            dayText = __BuildControl__control107()
            parser.AddParsedSubObject(dayText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            periodSelect = __BuildControl__control108()
            parser.AddParsedSubObject(periodSelect)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Return cell
        End Function

        ''' <summary>
        ''' Total field. Disabled = True renders the disabled attribute, so the user cannot edit it
        ''' and browsers leave it out of the form post; its value is for display only.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control113() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txt_FooterTotal"
            ctrl.Disabled = True
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;" & vbCrLf & "                                                    padding-left: 1px;")
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "11")
            Return ctrl
        End Function

        ''' <summary>
        ''' In these status options Value equals Text, so the posted value is the full phrase, for
        ''' example "Stop After Course".
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control115() As ListItem
            Dim item As New ListItem()
            item.Value = "Continue"
            item.Text = "Continue"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control116() As ListItem
            Dim item As New ListItem()
            item.Value = "Stop"
            item.Text = "Stop"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control117() As ListItem
            Dim item As New ListItem()
            item.Value = "Stop After Course"
            item.Text = "Stop After Course"
            Return item
        End Function

        ''' <summary>
        ''' Status dropdown with no item marked Selected, so the browser starts on the first option,
        ''' Continue. Its cell is hidden with display: none, but hiding by CSS does not disable it,
        ''' so its value is still posted.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control114() As HtmlSelect
            Dim ctrl As New HtmlSelect()
            ctrl.TemplateControl = Me
            ctrl.ID = "sel_FooterStatus"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 95%;")
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "12")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "")
            Dim continueItem As ListItem = __BuildControl__control115()
            Dim stopItem, stopAfterCourseItem As ListItem
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(continueItem)
            stopItem = __BuildControl__control116()
            parser.AddParsedSubObject(stopItem)
            stopAfterCourseItem = __BuildControl__control117()
            parser.AddParsedSubObject(stopAfterCourseItem)
            Return ctrl
        End Function

        ''' <summary>
        ''' chk_FooterMark is both checked and disabled: it always shows ticked, the user cannot
        ''' change it, and browsers do not submit disabled checkboxes. It also sits in a cell styled
        ''' display: none.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control118() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "chk_FooterMark"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "")
            ctrl.Checked = True
            ctrl.Disabled = True
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "13")
            Return ctrl
        End Function

        ''' <summary>
        ''' Unchecked by default and placed in a cell hidden with display: none, so the user can
        ''' only reach it if client script shows that cell.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control119() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "chk_FooterExtrMed"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "")
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "14")
            Return ctrl
        End Function

        ''' <summary>
        ''' Hidden by its own display: none style. A click calls the client function CheckOnceOnly.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control120() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "chk_FooterOneTime"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "")
            CType(ctrl, IAttributeAccessor).SetAttribute("onclick", "CheckOnceOnly()")
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "15")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none")
            Return ctrl
        End Function

        ''' <summary>
        ''' Reject checkbox in the ClsVerify cell, placed next to hdnfootRejectRemarks, which
        ''' carries the matching remarks.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control121() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "chk_FooterReject"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "")
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "16")
            Return ctrl
        End Function

        ''' <summary>
        ''' Hidden input with no initial value, so only client script or server code can fill it
        ''' before a post.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control122() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnfootRejectRemarks"
            Return ctrl
        End Function

        ''' <summary>
        ''' Hidden input in the first ClsApproval cell. It starts empty and is set only by code
        ''' outside this builder.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control123() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnfootVerify"
            Return ctrl
        End Function

        ''' <summary>
        ''' Add button of the footer row. Inside a Repeater, an ImageButton's command bubbles up as
        ''' the repeater's ItemCommand, so the handler tells Add from Clear by CommandName "AddRow"
        ''' versus "ClearTxt".
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control124() As ImageButton
            Dim ctrl As New ImageButton()
            ctrl.TemplateControl = Me
            ' The skin is applied before the explicit properties, so the values set below override
            ' anything the theme's skin sets.
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ImageUrl = "../Img/OK.png"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 2px")
            ctrl.CommandName = "AddRow"
            ctrl.CssClass = "NewButton"
            ctrl.ID = "ExtrFoodBtnAdd"
            ctrl.ToolTip = "Add Item"
            ' The footer tab order runs 10 through 18: day 10, total 11, status 12, the four
            ' checkboxes 13 to 16, Add 17, Clear 18. cmdPeriodType has no tabindex, so browsers
            ' reach it only after all of these positive-tabindex fields.
            ctrl.TabIndex = 17
            Return ctrl
        End Function

        ''' <summary>
        ''' Clear button. Its command reaches ItemCommand with CommandName "ClearTxt", handled the
        ''' same way as Add.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control125() As ImageButton
            Dim ctrl As New ImageButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ImageUrl = "../Img/Clear.png"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 2px")
            ctrl.CommandName = "ClearTxt"
            ctrl.CssClass = "NewButton"
            ctrl.ID = "ExtrFoodBtnClear"
            ctrl.ToolTip = "Clear"
            ctrl.TabIndex = 18
            Return ctrl
        End Function

        ''' <summary>
        ''' Footer template of Rptr_DrugSchedule. The repeater calls it each time it instantiates
        ''' its footer, passing the container as __ctrl, so every DataBind builds a fresh set of
        ''' these controls. It emits one entry row, trFooterSchedule, followed by a closing
        ''' &lt;/table&gt;. That table is not opened here, so its opening markup must render before
        ''' the footer.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control75(__ctrl As Control)
            Dim hidden76 As HtmlInputHidden
            Dim text94 As HtmlInputText
            Dim hidden95, hidden96, hidden97, hidden98 As HtmlInputHidden
            Dim button99 As ImageButton
            Dim hidden100 As HtmlInputHidden
            Dim text101 As HtmlInputText
            Dim hidden102 As HtmlInputHidden
            Dim text103 As HtmlInputText
            Dim hidden77, hidden104 As HtmlInputHidden
            Dim text105 As HtmlInputText
            Dim periodCell As HtmlTableCell
            Dim totalText As HtmlInputText
            Dim statusSelect As HtmlSelect
            Dim markCheck, extrMedCheck, oneTimeCheck, rejectCheck As HtmlInputCheckBox
            Dim rejectRemarksHidden, hidden78, verifyHidden As HtmlInputHidden
            Dim addButton, clearButton As ImageButton
            Dim hidden79 As HtmlInputHidden
            Dim cell80, cell83, cell87, cell89, cell91 As HtmlTableCell
            ' Children render in the order they are added, so moving a call moves that element
            ' within the row. Each LiteralControl supplies the raw <td> and </td> tags around the
            ' server controls.
            Dim parser As IParserAccessor = __ctrl
            ' The entry row starts with display: none, so it stays invisible until its style is
            ' changed on the client.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        <tr id=""trFooterSchedule"" style=""display: none;"">" & vbCrLf & "                                            <td style=""width: 3%;"">" & vbCrLf & "                                                "))
            hidden76 = __BuildControl__control76()
            parser.AddParsedSubObject(hidden76)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            hidden77 = __BuildControl__control77()
            parser.AddParsedSubObject(hidden77)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            hidden78 = __BuildControl__control78()
            parser.AddParsedSubObject(hidden78)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            hidden79 = __BuildControl__control79()
            parser.AddParsedSubObject(hidden79)
            ' The first, narrow cell holds only the four hidden inputs, so it shows nothing
            ' visible.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            "))
            cell80 = __BuildControl__control80()
            parser.AddParsedSubObject(cell80)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            cell83 = __BuildControl__control83()
            parser.AddParsedSubObject(cell83)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            cell87 = __BuildControl__control87()
            parser.AddParsedSubObject(cell87)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            cell89 = __BuildControl__control89()
            parser.AddParsedSubObject(cell89)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            cell91 = __BuildControl__control91()
            parser.AddParsedSubObject(cell91)
            ' A relatively positioned div anchors any absolutely positioned descendants to this
            ' cell rather than to the page.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            <td>" & vbCrLf & "                                                <div style=""position: relative; padding-left: 2px;"">" & vbCrLf & "                                                    "))
            text94 = __BuildControl__control94()
            parser.AddParsedSubObject(text94)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            hidden95 = __BuildControl__control95()
            parser.AddParsedSubObject(hidden95)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            hidden96 = __BuildControl__control96()
            parser.AddParsedSubObject(hidden96)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            hidden97 = __BuildControl__control97()
            parser.AddParsedSubObject(hidden97)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            hidden98 = __BuildControl__control98()
            parser.AddParsedSubObject(hidden98)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            button99 = __BuildControl__control99()
            parser.AddParsedSubObject(button99)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            hidden100 = __BuildControl__control100()
            parser.AddParsedSubObject(hidden100)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </div>" & vbCrLf & "                                            </td>" & vbCrLf & "                                            <td>" & vbCrLf & "                                                "))
            text101 = __BuildControl__control101()
            parser.AddParsedSubObject(text101)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            hidden102 = __BuildControl__control102()
            parser.AddParsedSubObject(hidden102)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td>" & vbCrLf & "                                                "))
            text103 = __BuildControl__control103()
            parser.AddParsedSubObject(text103)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td>" & vbCrLf & "                                                "))
            hidden104 = __BuildControl__control104()
            parser.AddParsedSubObject(hidden104)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            text105 = __BuildControl__control105()
            parser.AddParsedSubObject(text105)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            "))
            ' The period cell is a server HtmlTableCell with its own ID, unlike the plain literal
            ' <td> tags around it, so it can be reached as a control.
            periodCell = __BuildControl__control106()
            parser.AddParsedSubObject(periodCell)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            <td>" & vbCrLf & "                                                "))
            totalText = __BuildControl__control113()
            parser.AddParsedSubObject(totalText)
            ' The status cell is hidden with display: none, yet sel_FooterStatus inside it still
            ' posts its value.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td class=""EMPPageTable"" style=""display: none;"">" & vbCrLf & "                                                "))
            statusSelect = __BuildControl__control114()
            parser.AddParsedSubObject(statusSelect)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""display: none"">" & vbCrLf & "                                                "))
            markCheck = __BuildControl__control118()
            parser.AddParsedSubObject(markCheck)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""text-align: center; display: none;"">" & vbCrLf & "                                                "))
            extrMedCheck = __BuildControl__control119()
            parser.AddParsedSubObject(extrMedCheck)
            ' Markup between the two checkboxes comes from the page's resource rather than an
            ' inline string. It stays inside the same hidden centered cell as both checkboxes.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5921, 392, True))
            oneTimeCheck = __BuildControl__control120()
            parser.AddParsedSubObject(oneTimeCheck)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""text-align: center;"" class=""ClsVerify"">" & vbCrLf & "                                                "))
            rejectCheck = __BuildControl__control121()
            parser.AddParsedSubObject(rejectCheck)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            rejectRemarksHidden = __BuildControl__control122()
            parser.AddParsedSubObject(rejectRemarksHidden)
            ' The ClsApproval and ClsVerify class names mark these cells; the verify hidden field,
            ' Add and Clear each get their own 10px-wide cell.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td class=""ClsApproval"" style=""width: 10px"">" & vbCrLf & "                                                "))
            verifyHidden = __BuildControl__control123()
            parser.AddParsedSubObject(verifyHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td class=""ClsApproval"" style=""width: 10px"">" & vbCrLf & "                                                "))
            addButton = __BuildControl__control124()
            parser.AddParsedSubObject(addButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td class=""ClsApproval"" style=""width: 10px"">" & vbCrLf & "                                                "))
            clearButton = __BuildControl__control125()
            parser.AddParsedSubObject(clearButton)
            ' Closes the row and the table, then restores the indentation before the popup's
            ' following markup.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                        </table>" & vbCrLf & "                                    "))
        End Sub

        ''' <summary>
        ''' Creates the schedule repeater and stores it in the Rptr_DrugSchedule field before
        ''' configuring it, so page code can reach it through that field.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlRptr_DrugSchedule() As Repeater
            Dim ctrl As New Repeater()
            Rptr_DrugSchedule = ctrl
            ' CompiledTemplateBuilder wraps a build method. Each InstantiateIn call runs that
            ' method against a new container, so the header and footer are built once per bind and
            ' the item template once for each data row.
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control14))
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control21))
            ' The footer template is __BuildControl__control75, the row builder above.
            ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control75))
            ctrl.ID = "Rptr_DrugSchedule"
            Return ctrl
        End Function

        ''' <summary>
        ''' Approve button of the popup, stored in the BtnSchApprove field for page code.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlBtnSchApprove() As Button
            Dim ctrl As New Button()
            BtnSchApprove = ctrl
            ' The skin is applied before the explicit CssClass, Text and style, so those values
            ' take precedence.
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "BtnSchApprove"
            ctrl.CssClass = "NewButton"
            ctrl.Text = "Approve"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 5px; width: 100px;")
            ' UseSubmitBehavior = False renders an input of type "button" that posts back through
            ' the __doPostBack client script instead of acting as a form submit button.
            ctrl.UseSubmitBehavior = False
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds divDrugSchedule, the popup container. It holds the patient id and name labels,
        ''' the schedule repeater, the Approve button and a Cancel button.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControldivDrugSchedule() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            divDrugSchedule = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "InnTable")
            ctrl.ID = "divDrugSchedule"
            ' Starts hidden with display: none. Absolute positioning and z-index 100 make it
            ' overlay the page once it is shown.
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "overflow-y: hidden;" & vbCrLf & "                            display: none; background: white; position: absolute; z-index: 100;")
            Dim idLabel, nameLabel As HtmlGenericControl
            Dim scheduleRepeater As Repeater
            Dim approveButton As Button
            Dim parser As IParserAccessor = ctrl
            ' The patient info strip is absolutely positioned at fixed offsets, 10px from the top
            ' and 216px from the left, inside the popup.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <div id=""divPantientInfoTop"" style=""position: absolute; top: 10px; left: 216px; z-index: 30;" & vbCrLf & "                                font-size: 14px; display: block;"">" & vbCrLf & "                                "))
            idLabel = __BuildControllblid()
            parser.AddParsedSubObject(idLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                &nbsp;" & vbCrLf & "                                "))
            nameLabel = __BuildControllblname()
            parser.AddParsedSubObject(nameLabel)
            ' Static markup between the name label and the repeater comes from the page's
            ' resource.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6313, 754, True))
            scheduleRepeater = __BuildControlRptr_DrugSchedule()
            parser.AddParsedSubObject(scheduleRepeater)
            ' More resource-based markup sits between the repeater and the Approve button.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7067, 1343, True))
            approveButton = __BuildControlBtnSchApprove()
            parser.AddParsedSubObject(approveButton)
            ' Cancel is a plain HTML button element, not a server control, so no server-side event
            ' is wired to it here.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                <button id=""BtnSchClose"" class=""NewButton"" style="" width: 100px;"">" & vbCrLf & "                                    Cancel</button>" & vbCrLf & "                            </div>" & vbCrLf & "                        "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Template body made of a single resource-based literal, with no server controls and
        ''' nothing to data-bind.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control126(__ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8410, 1256, True))
        End Sub

        ''' <summary>
        ''' Hidden input holding the current row's FreqId. Its DataBinding handler is attached here,
        ''' so the value is set only when DataBind reaches this control's container.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control128() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnFreqId"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control128
            Return ctrl
        End Function

        ''' <summary>
        ''' BindingContainer is the RepeaterItem that instantiated the template; the cast throws
        ''' InvalidCastException if the control is bound anywhere else. DataItem is typed Object, so
        ''' DataItem("FreqId") is a late-bound default-member lookup, which works for row types such
        ''' as DataRowView. Convert.ToString returns an empty string for Nothing or DBNull. Numbers
        ''' are formatted with the current culture: for example, 1.5 becomes "1,5" under a culture
        ''' that uses a comma decimal separator.
        ''' </summary>
        Public Sub __DataBinding__control128(sender As Object, e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("FreqId"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control129() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnFreqName"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control129
            Return ctrl
        End Function

        ''' <summary>
        ''' Same binding pattern as hdnFreqId, reading the FreqName column. A missing column fails
        ''' at bind time, not at build time.
        ''' </summary>
        Public Sub __DataBinding__control129(sender As Object, e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("FreqName"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control130() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnFreqTime"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control130
            Return ctrl
        End Function

        ''' <summary>
        ''' Same binding pattern again, reading FreqTime. Date or number values take the current
        ''' culture's format, so a client reading this field must expect that format.
        ''' </summary>
        Public Sub __DataBinding__control130(sender As Object, e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("FreqTime"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' DataBoundLiteralControl(2, 1) holds two static strings and one data-bound slot. It
        ''' renders as static 0, then the bound value, then static 1. The value therefore lands at
        ''' the end of the current cell, just before that cell closes and a 50%-wide cell opens.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control131() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                            ")
            ctrl.SetStaticString(1, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 50%"">" & vbCrLf & "                                            ")
            ' The DataBinding handler fills the single data slot when the containing item is
            ' bound. Until then, only the two static strings render.
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control131
            Return ctrl
        End Function
    End Class
End Namespace
