Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Namespace ASP
    Partial Public Class emr_drugscheduleapproval_aspx
        Inherits Global.EMR_DrugScheduleApproval

        ''' <summary>
        ''' Runs when the enclosing repeater item binds. It writes the row's FreqName value into the
        ''' single data-bound slot of the literal that the item template places in the row.
        ''' BindingContainer must be a RepeaterItem, or the cast throws InvalidCastException. The
        ''' value is read through the data item's default indexer. Convert.ToString turns Nothing or
        ''' DBNull into an empty string, so a missing value leaves the slot blank rather than
        ''' failing.
        ''' </summary>
        Public Sub __DataBind__control131(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As RepeaterItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            container = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Convert.ToString(container.DataItem("FreqName"), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Builds the editable time box for one frequency row. The template calls this once per
        ''' repeater item, so every row gets its own "txtFreqTime" input. The RepeaterItem naming
        ''' container keeps those repeated IDs distinct on the client.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control132() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtFreqTime"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "txt_FooterFreqTime")
            ' The box has no value of its own. Its text comes only from the DataBinding handler
            ' below, so a postback that does not rebind shows whatever the browser posted back.
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control132
            Return ctrl
        End Function

        ''' <summary>
        ''' Copies FreqTime from the bound row into the input's Value. Example: a row with FreqTime
        ''' "08:00 AM" renders value="08:00 AM". A DBNull FreqTime renders an empty box.
        ''' </summary>
        Public Sub __DataBinding__control132(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("FreqTime"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Item template for Rptr_TimeTable. It lays out one table row per data item, with a single
        ''' 50% cell holding three hidden inputs, the frequency-name literal and the time box. The
        ''' order of AddParsedSubObject calls is the order of rendered markup.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control127(ByVal ctrl As Control)
            Dim hidden1, hidden2, hidden3 As HtmlInputHidden
            Dim freqNameLiteral As DataBoundLiteralControl
            Dim freqTimeText As HtmlInputText
            Dim parser As IParserAccessor = ctrl
            ' The opening row and cell markup must be added before the controls. Adding the
            ' controls first would render them outside the cell.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td style=""width: 50%"">" & vbCrLf & "                                            "))
            hidden1 = __BuildControl__control128()
            parser.AddParsedSubObject(hidden1)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            hidden2 = __BuildControl__control129()
            parser.AddParsedSubObject(hidden2)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            hidden3 = __BuildControl__control130()
            parser.AddParsedSubObject(hidden3)
            ' The name literal sits straight after the hidden inputs with no whitespace literal
            ' between them. Inserting markup here changes the rendered spacing inside the cell.
            freqNameLiteral = __BuildControl__control131()
            parser.AddParsedSubObject(freqNameLiteral)
            freqTimeText = __BuildControl__control132()
            parser.AddParsedSubObject(freqTimeText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                "))
        End Sub

        ''' <summary>
        ''' Builds the footer's add button. Clicking it posts back with CommandName "AddRow". The
        ''' Repeater surfaces that as its ItemCommand event, and the handler tells this button apart
        ''' only by the command name.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control134() As ImageButton
            Dim ctrl As ImageButton = New ImageButton()
            ctrl.TemplateControl = Me
            ' The page's stylesheet skin is applied before the explicit properties below. That way
            ' ImageUrl, CssClass and the other settings here override anything the skin sets.
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ImageUrl = "../Img/add_fd.png"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 2px")
            ctrl.CommandName = "AddRow"
            ctrl.CssClass = "NewButton listingBtn"
            ctrl.ID = "ImagebtnAdd"
            ctrl.ToolTip = "Add Item"
            ctrl.TabIndex = 15
            Return ctrl
        End Function

        ''' <summary>
        ''' Footer template for Rptr_TimeTable: a centred row spanning two columns, holding only the
        ''' add button.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control133(ByVal ctrl As Control)
            Dim addButton As ImageButton
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td style=""text-align: center"" colspan=""2"">" & vbCrLf & "                                            "))
            addButton = __BuildControl__control134()
            parser.AddParsedSubObject(addButton)
            ' This literal closes the table element. Any change to the header/footer markup must
            ' keep the opening and closing tags paired across the two templates.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                    </table>" & vbCrLf & "                                "))
        End Sub

        ''' <summary>
        ''' Creates the time-table repeater and wires its header, item and footer templates. It
        ''' stores the repeater in the page field first, so page code can reach Rptr_TimeTable by
        ''' name. Each CompiledTemplateBuilder runs its build method once for every item the
        ''' repeater instantiates, not once per page.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRptr_TimeTable() As Repeater
            Dim ctrl As Repeater = New Repeater()
            Rptr_TimeTable = ctrl
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control126))
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control127))
            ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control133))
            ctrl.ID = "Rptr_TimeTable"
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the dosage time-table panel. It is an absolutely positioned div, layered at
        ''' z-index 100, that starts hidden with display:none. It appears only if something changes
        ''' that style after rendering. It wraps Rptr_TimeTable so the repeater renders inside the
        ''' panel.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlDiv_DosageTimeTable() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            ' The field is assigned so server code can reach the panel. The div carries
            ' runat-style identity, which lets its style be changed server-side as well.
            Div_DosageTimeTable = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "Div_DosageTimeTable"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none; left: 31%; right: 48%; width: 35%;" & vbCrLf & "                            top: 40%; position: absolute; z-index: 100")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder LGShadow")
            Dim timeTable As Repeater
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            timeTable = __BuildControlRptr_TimeTable()
            parser.AddParsedSubObject(timeTable)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Content template of updPanel1. Everything added here renders inside the update panel and
        ''' is redrawn on its partial postbacks. The sequence is: five hidden inputs, a scrollable
        ''' wrapper around rptPendingList, a plain overlay div, then divDrugSchedule and the dosage
        ''' time-table panel.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal ctrl As Control)
            Dim doCode, ipNo, patientNo, freqType, listDisplay As HtmlInputHidden
            Dim pendingList As Repeater
            Dim drugSchedule, dosageTimeTable As HtmlGenericControl
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            ' The hidden inputs come first so their values post back with every submit of the
            ' form. This includes the asynchronous ones triggered for this panel.
            doCode = __BuildControlhdnDoCode()
            parser.AddParsedSubObject(doCode)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            ipNo = __BuildControlhdnIpNo()
            parser.AddParsedSubObject(ipNo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            patientNo = __BuildControlhdnPatientNo()
            parser.AddParsedSubObject(patientNo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            freqType = __BuildControlhdnfreqType()
            parser.AddParsedSubObject(freqType)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            listDisplay = __BuildControlhdnListDisplay()
            parser.AddParsedSubObject(listDisplay)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <div style=""overflow: auto; padding: 0px; width: 100%;"">" & vbCrLf & "                            "))
            pendingList = __BuildControlrptPendingList()
            parser.AddParsedSubObject(pendingList)
            ' divAlldataOverlay is written as raw markup, not as a server control, so server code
            ' has no reference to it. Only client-side code can show or hide it, starting from
            ' display:none.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                        <div id=""divAlldataOverlay"" class=""ui-widget-overlay ui-front"" style=""display: none;" & vbCrLf & "                            opacity: .8;"">" & vbCrLf & "                        </div>" & vbCrLf & "                        "))
            drugSchedule = __BuildControldivDrugSchedule()
            parser.AddParsedSubObject(drugSchedule)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            ' The time-table panel is added last. It therefore renders after divDrugSchedule in
            ' document order, and that ordering affects stacking only when z-index values are
            ' equal.
            dosageTimeTable = __BuildControlDiv_DosageTimeTable()
            parser.AddParsedSubObject(dosageTimeTable)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        End Sub

        ''' <summary>
        ''' When Rptr_DrugSchedule raises ItemCommand, the postback becomes asynchronous and
        ''' refreshes updPanel1 instead of the whole page.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control136() As AsyncPostBackTrigger
            Dim trigger As AsyncPostBackTrigger = New AsyncPostBackTrigger()
            trigger.ControlID = "Rptr_DrugSchedule"
            trigger.EventName = "ItemCommand"
            Return trigger
        End Function

        ''' <summary>
        ''' Does the same for Rptr_TimeTable. Its AddRow commands, raised by the footer button,
        ''' therefore refresh the panel in place.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control137() As AsyncPostBackTrigger
            Dim trigger As AsyncPostBackTrigger = New AsyncPostBackTrigger()
            trigger.ControlID = "Rptr_TimeTable"
            trigger.EventName = "ItemCommand"
            Return trigger
        End Function

        ''' <summary>
        ''' Registers both asynchronous triggers on the panel's trigger collection. If either is
        ''' removed, that repeater's commands no longer go through the panel as partial updates.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control135(ByVal triggers As UpdatePanelTriggerCollection)
            Dim scheduleTrigger As AsyncPostBackTrigger = __BuildControl__control136()
            triggers.Add(scheduleTrigger)
            Dim timeTableTrigger As AsyncPostBackTrigger = __BuildControl__control137()
            triggers.Add(timeTableTrigger)
        End Sub

        ''' <summary>
        ''' Creates updPanel1 and attaches its content template. It also adds the triggers, which
        ''' refer to their controls only by ID string. Renaming Rptr_DrugSchedule or Rptr_TimeTable
        ''' therefore requires changing those strings to match.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlupdPanel1() As UpdatePanel
            Dim ctrl As UpdatePanel = New UpdatePanel()
            updPanel1 = ctrl
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
            ctrl.ID = "updPanel1"
            __BuildControl__control135(ctrl.Triggers)
            Return ctrl
        End Function

        ''' <summary>
        ''' Renders a plain input of type "button" that is hidden with display:none. A type="button"
        ''' input does not submit the form by itself, so any action tied to it has to be started
        ''' from elsewhere.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnAppendInsulDropFreqData() As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            btnAppendInsulDropFreqData = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "btnAppendInsulDropFreqData"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none")
            Return ctrl
        End Function

        ''' <summary>
        ''' Free-text dosage area with a "Dosage" placeholder. The placeholder is shown only while
        ''' the box is empty, and it is never posted as a value.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtinsulDropDosage() As HtmlTextArea
            Dim ctrl As HtmlTextArea = New HtmlTextArea()
            txtinsulDropDosage = ctrl
            ctrl.ID = "txtinsulDropDosage"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "resize: none; width: 98%;" & vbCrLf & "                        height: 90%; margin-left: 5px; margin-right: 5px;")
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Dosage")
            Return ctrl
        End Function

        ''' <summary>
        ''' Header template for rptr_InsulineDropFreqTime. Its markup comes entirely from a
        ''' resource-based literal rather than from inline strings.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control138(ByVal ctrl As Control)
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9666, 831, True))
        End Sub

        ''' <summary>
        ''' Literal that opens each insulin-drop row. Constructed with (2, 1), it has two static
        ''' strings around one data-bound slot, and renders static0, then the bound value, then
        ''' static1.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control140() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                            <tr>" & vbCrLf & "                                <td>" & vbCrLf & "                                    ")
            ctrl.SetStaticString(1, vbCrLf & "                                    ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control140
            Return ctrl
        End Function

        ''' <summary>
        ''' Puts ItemSlno as visible text in the first cell. Example: ItemSlno 2 renders
        ''' "&lt;tr&gt;&lt;td&gt;2" followed by whitespace. The hidden inputs that follow then land
        ''' in the same cell.
        ''' </summary>
        Public Sub __DataBind__control140(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As RepeaterItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            container = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Convert.ToString(container.DataItem("ItemSlno"), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Hidden copy of ItemSlno for the row. Unlike the literal text, its value is posted back,
        ''' so server code can read each row's serial number after a postback without rebinding.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control141() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItemSlno"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control141
            Return ctrl
        End Function

        ''' <summary>
        ''' Fills the hidden serial-number field from the row's ItemSlno. DBNull or Nothing gives an
        ''' empty value.
        ''' </summary>
        Public Sub __DataBinding__control141(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("ItemSlno"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Hidden copy of the row's ItemTime. It is posted back for the same reason as hdnItemSlno.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control142() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItemTime"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control142
            Return ctrl
        End Function

        ''' <summary>
        ''' Copies ItemTime into the hidden field. Example: "09:30 PM" is posted back exactly as
        ''' bound.
        ''' </summary>
        Public Sub __DataBinding__control142(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("ItemTime"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Literal that closes the first cell, prints ItemTime in a second cell, and opens a third
        ''' cell for the edit button.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control143() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    ")
            ctrl.SetStaticString(1, vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control143
            Return ctrl
        End Function

        ''' <summary>
        ''' Fills the literal's only data-bound slot with ItemTime. Together with the previous
        ''' literal, this gives the row layout: serial | time | edit | delete.
        ''' </summary>
        Public Sub __DataBind__control143(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As RepeaterItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            container = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Convert.ToString(container.DataItem("ItemTime"), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Per-row edit button. It posts back with CommandName "EditRow", which reaches the handler
        ''' through the repeater's ItemCommand.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control144() As ImageButton
            Dim ctrl As ImageButton = New ImageButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ImageUrl = "../Img/Edit.png"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 2px")
            ctrl.CommandName = "EditRow"
            ctrl.CssClass = "NewButton"
            ctrl.ID = "BtnEdit"
            ctrl.ToolTip = "Edit Item"
            ' The command argument is set only at bind time. A row that was never data-bound
            ' therefore posts back an empty CommandArgument.
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control144
            Return ctrl
        End Function

        ''' <summary>
        ''' Sets CommandArgument to the row's ItemSlno. Example: clicking edit on row 2 delivers
        ''' "EditRow" with argument "2", so the handler can find the row by serial number instead of
        ''' by item index.
        ''' </summary>
        Public Sub __DataBinding__control144(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As RepeaterItem
            Dim target As ImageButton = CType(sender, ImageButton)
            container = CType(target.BindingContainer, RepeaterItem)
            target.CommandArgument = System.Convert.ToString(container.DataItem("ItemSlno"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Per-row delete button with CommandName "DeleteRow". It carries the same ItemSlno
        ''' argument as the edit button, so both commands identify the row the same way.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control145() As ImageButton
            Dim ctrl As ImageButton = New ImageButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "BtnCancel"
            CType(ctrl, IAttributeAccessor).SetAttribute("title", "Clear")
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 0px;" & vbCrLf & "                                        cursor: pointer;")
            ctrl.CssClass = "NewButton"
            ctrl.ImageUrl = "../Img/Clear.png"
            ctrl.ToolTip = "Delete Row"
            ctrl.CommandName = "DeleteRow"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control145
            Return ctrl
        End Function

        ''' <summary>
        ''' Binds the delete button's CommandArgument to ItemSlno. An empty argument results when
        ''' the serial is DBNull.
        ''' </summary>
        Public Sub __DataBinding__control145(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As RepeaterItem
            Dim target As ImageButton = CType(sender, ImageButton)
            container = CType(target.BindingContainer, RepeaterItem)
            target.CommandArgument = System.Convert.ToString(container.DataItem("ItemSlno"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Item template for rptr_InsulineDropFreqTime. It assembles one four-cell row from the two
        ''' data-bound literals, the two hidden inputs and the two command buttons. The literals
        ''' supply the row and cell tags, so moving a control between them shifts it into a
        ''' different cell.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control139(ByVal ctrl As Control)
            Dim slnoLiteral As DataBoundLiteralControl = __BuildControl__control140()
            Dim slnoHidden, timeHidden As HtmlInputHidden
            Dim timeLiteral As DataBoundLiteralControl
            Dim editButton, deleteButton As ImageButton
            Dim parser As IParserAccessor = ctrl
            ' The serial literal must be added first because it emits the opening "<tr><td>" for
            ' the row.
            parser.AddParsedSubObject(slnoLiteral)
            slnoHidden = __BuildControl__control141()
            parser.AddParsedSubObject(slnoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            timeHidden = __BuildControl__control142()
            parser.AddParsedSubObject(timeHidden)
            timeLiteral = __BuildControl__control143()
            parser.AddParsedSubObject(timeLiteral)
            editButton = __BuildControl__control144()
            parser.AddParsedSubObject(editButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
            deleteButton = __BuildControl__control145()
            parser.AddParsedSubObject(deleteButton)
            ' The closing literal ends the last cell and the row. It must stay last, or the delete
            ' button would render outside the table row.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                        "))
        End Sub

        ''' <summary>
        ''' Hidden serial field in the footer row. No DataBinding handler is attached, so its value
        ''' starts empty and changes only through what the browser posts.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control147() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnFooterSlno"
            Return ctrl
        End Function

        ''' <summary>
        ''' Entry box for a new drop time. The placeholder shows the expected "Hr:Min AM/PM" form,
        ''' but this control applies no format check of its own, so any text posts back unchanged.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control148() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtInsulDropTime"
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Hr:Min AM/PM")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "InsulDoseTime")
            Return ctrl
        End Function

        ''' <summary>
        ''' Footer confirm button posting "AddRow". It shares that command name with the time-table
        ''' footer button, but each raises ItemCommand only on its own repeater, so the two do not
        ''' collide.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control149() As ImageButton
            Dim ctrl As ImageButton = New ImageButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ImageUrl = "../Img/OK.png"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 2px")
            ctrl.CommandName = "AddRow"
            ctrl.CssClass = "NewButton"
            ctrl.ID = "ExtrFoodBtnAdd"
            ctrl.ToolTip = "Add Item"
            ctrl.TabIndex = 14
            Return ctrl
        End Function

        ''' <summary>
        ''' Footer clear button with CommandName "ClearTxt". Its TabIndex of 15 places it after the
        ''' confirm button's 14 in keyboard order.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control150() As ImageButton
            Dim ctrl As ImageButton = New ImageButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ImageUrl = "../Img/Clear.png"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 2px")
            ctrl.CommandName = "ClearTxt"
            ctrl.CssClass = "NewButton"
            ctrl.ID = "ExtrFoodBtnClear"
            ctrl.ToolTip = "Clear"
            ctrl.TabIndex = 15
            Return ctrl
        End Function

        ''' <summary>
        ''' Footer template for rptr_InsulineDropFreqTime. It builds one entry row with four cells:
        ''' the hidden serial, the time box, and two narrow 10px cells for the confirm and clear
        ''' buttons.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control146(ByVal ctrl As Control)
            Dim footerSlno As HtmlInputHidden
            Dim dropTime As HtmlInputText
            Dim addButton, clearButton As ImageButton
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <tr>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
            footerSlno = __BuildControl__control147()
            parser.AddParsedSubObject(footerSlno)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
            dropTime = __BuildControl__control148()
            parser.AddParsedSubObject(dropTime)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td class='' style=""width: 10px"">" & vbCrLf & "                                    "))
            addButton = __BuildControl__control149()
            parser.AddParsedSubObject(addButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td class='' style=""width: 10px"">" & vbCrLf & "                                    "))
            clearButton = __BuildControl__control150()
            parser.AddParsedSubObject(clearButton)
            ' This literal closes both the footer row and the table. The header markup must open
            ' the table for the rendered HTML to stay balanced.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                            </table>" & vbCrLf & "                        "))
        End Sub

        ''' <summary>
        ''' Creates rptr_InsulineDropFreqTime, stores it in the page field, and wires its header,
        ''' item and footer templates. Each template is instantiated anew whenever the repeater
        ''' builds its items.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlrptr_InsulineDropFreqTime() As Repeater
            Dim ctrl As Repeater = New Repeater()
            rptr_InsulineDropFreqTime = ctrl
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control138))
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control139))
            ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control146))
            ctrl.ID = "rptr_InsulineDropFreqTime"
            Return ctrl
        End Function

        ''' <summary>
        ''' Hidden state field reachable from server code through hdnActionState. Its value travels
        ''' with every postback, so whatever is written into it persists from one request to the
        ''' next.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnActionState() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnActionState = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnActionState"
            Return ctrl
        End Function

        ''' <summary>
        ''' Reject-reason text area. It is marked "Mandatory" by CSS class only, and its
        ''' 500-character maxlength is applied by the browser. Neither rule is enforced by this
        ''' server control, so posted text can be empty or longer.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtRejectReason() As HtmlTextArea
            Dim ctrl As HtmlTextArea = New HtmlTextArea()
            txtRejectReason = ctrl
            ctrl.ID = "txtRejectReason"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            CType(ctrl, IAttributeAccessor).SetAttribute("maxlength", "500")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 96%;" & vbCrLf & "                min-height: 71px; margin-left: 1px;")
            Return ctrl
        End Function
    End Class
End Namespace
