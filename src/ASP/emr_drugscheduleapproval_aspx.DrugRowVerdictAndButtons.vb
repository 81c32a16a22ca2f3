' Builds the cells of one drug schedule row in a repeater on a pharmacist approval page and fills
' them from that row's fields. Each __BuildControl__ function creates one control and attaches a
' DataBinding handler. When the repeater binds a row, each handler casts its BindingContainer to
' the RepeaterItem and reads DataItem by column name. The Reject field drives several controls
' together: the reject checkbox, the rejected image, the remarks icon, and the edit and delete
' buttons. Static HTML fragments in the literal controls open and close table cells, so the order
' in which these controls are added decides the row layout.
Namespace ASP

    Partial Public Class emr_drugscheduleapproval_aspx
        Inherits Global.EMR_DrugScheduleApproval

        ''' <summary>
        ''' Fills the two bound slots of the period literal with a count and a unit word. For
        ''' example, Day 3 with PeriodType "D" renders "3" followed by "Days".
        ''' </summary>
        Public Sub __DataBind__control66(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
            ' These controls must sit inside a Repeater item. Any other binding container makes
            ' this CType throw during data binding.
            Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            ' A DBNull Day converts to an empty string through Convert.ToString, so a row with no
            ' day still renders.
            target.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("Day"), System.Globalization.CultureInfo.CurrentCulture))
            ' IIf evaluates every nested branch on each call, and only the matching code's word is
            ' kept. "W" gives "Weeks" and "M" gives "Months". Any code other than H, D, W, M or Y
            ' leaves the unit empty.
            target.SetDataBoundString(1, System.Convert.ToString(IIf(Container.DataItem("PeriodType") = "H", "Hours", IIf(Container.DataItem("PeriodType") = "D", "Days", IIf(Container.DataItem("PeriodType") = "W", "Weeks", IIf(Container.DataItem("PeriodType") = "M", "Months", IIf(Container.DataItem("PeriodType") = "Y", "Years", ""))))), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Creates the tdPeriod cell with left padding and places the period literal inside it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control65() As System.Web.UI.HtmlControls.HtmlTableCell
            Dim ctrl As System.Web.UI.HtmlControls.HtmlTableCell
            ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")
            ctrl.TemplateControl = Me
            ctrl.ID = "tdPeriod"
            CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "padding-left: 5px;")
            Dim child As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control66()
            Dim parser As System.Web.UI.IParserAccessor = ctrl
            ' AddParsedSubObject appends the literal as the cell's child, so it renders between
            ' the cell's opening and closing tags.
            parser.AddParsedSubObject(child)
            Return ctrl
        End Function

        ''' <summary>
        ''' Creates the markup that runs from the end of the period cell into the verify cell.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control67() As System.Web.UI.DataBoundLiteralControl
            Dim ctrl As System.Web.UI.DataBoundLiteralControl
            ' There are six static and five bound slots, and they render interleaved: static0,
            ' bound0, static1, bound1, and so on up to bound4, then static5. Each bound value
            ' therefore lands inside the cell opened by the static string just before it.
            ctrl = New System.Web.UI.DataBoundLiteralControl(6, 5)
            ctrl.TemplateControl = Me
            ' Total goes in a visible right-aligned cell. Status, Mark and External go in cells
            ' hidden with display:none, and OnceOnly goes in a visible cell. The last static
            ' string opens the ClsVerify cell and leaves it open for the controls that follow.
            ctrl.SetStaticString(0, vbCrLf & "                                            <td style=""text-align: right; padding-right: 5px"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(1, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td class=""EMPPageTable"" style=""display: none;"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(2, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""display: none"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(3, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""text-align: center; display: none"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(4, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td>" & vbCrLf & "                                                ")
            ctrl.SetStaticString(5, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td class=""ClsVerify"" align=""right"">" & vbCrLf & "                                                ")
            ' The bound slots stay empty until this handler runs during the repeater's DataBind.
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control67
            Return ctrl
        End Function

        Public Sub __DataBind__control67(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
            Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            target.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("Total"), System.Globalization.CultureInfo.CurrentCulture))
            target.SetDataBoundString(1, System.Convert.ToString(Container.DataItem("Status"), System.Globalization.CultureInfo.CurrentCulture))
            ' When Mark equals "True", the slot gets checkmark image markup. Any other value gives
            ' an empty string, so the cell renders with no content.
            target.SetDataBoundString(2, System.Convert.ToString(IIf(Container.DataItem("Mark") = "True", "<img src='../Img/checkmark.png' alt='' title='Marked' style='padding: 0px;cursor: pointer;'>", ""), System.Globalization.CultureInfo.CurrentCulture))
            target.SetDataBoundString(3, System.Convert.ToString(IIf(Container.DataItem("External") = "True", "<img src='../Img/checkmark.png' alt='' title='External Medicine'  style='padding: 0px;cursor: pointer;'>", ""), System.Globalization.CultureInfo.CurrentCulture))
            ' OnceOnly is the only one of the three flags whose cell is visible, so this checkmark
            ' is the one users see.
            target.SetDataBoundString(4, System.Convert.ToString(IIf(Container.DataItem("OnceOnly") = "True", "<img src='../Img/checkmark.png' alt='' title='Once Only Drug'  style='padding: 0px;cursor: pointer;'>", ""), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Creates the reject checkbox as a server control so its checked state can be read back
        ''' after postback.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control68() As System.Web.UI.HtmlControls.HtmlInputCheckBox
            Dim ctrl As System.Web.UI.HtmlControls.HtmlInputCheckBox
            ctrl = New System.Web.UI.HtmlControls.HtmlInputCheckBox()
            ctrl.TemplateControl = Me
            CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "hdnReject"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control68
            Return ctrl
        End Function

        Public Sub __DataBinding__control68(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Dim target As System.Web.UI.HtmlControls.HtmlInputCheckBox = CType(sender, System.Web.UI.HtmlControls.HtmlInputCheckBox)
            Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            ' CBool needs a Reject value it can convert, such as True or "False". An empty string
            ' or a null makes CBool throw an InvalidCastException while binding.
            target.Checked = CBool(Container.DataItem("Reject"))
        End Sub

        ''' <summary>
        ''' A hidden input carries the rejection remarks for each row, so they post back with the
        ''' form without being displayed.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control69() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnRejectRemarks"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control69
            Return ctrl
        End Function

        Public Sub __DataBinding__control69(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            ' A DBNull RejectRemarks becomes an empty value attribute.
            target.Value = System.Convert.ToString(Container.DataItem("RejectRemarks"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Creates the verify checkbox as a server control, next to the reject checkbox in the same
        ''' row.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control70() As System.Web.UI.HtmlControls.HtmlInputCheckBox
            Dim ctrl As System.Web.UI.HtmlControls.HtmlInputCheckBox
            ctrl = New System.Web.UI.HtmlControls.HtmlInputCheckBox()
            ctrl.TemplateControl = Me
            CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "hdnVerify"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control70
            Return ctrl
        End Function

        Public Sub __DataBinding__control70(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Dim target As System.Web.UI.HtmlControls.HtmlInputCheckBox = CType(sender, System.Web.UI.HtmlControls.HtmlInputCheckBox)
            Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            ' Verify is a flag stored as text and is mapped to a boolean here. "Y" gives "True"
            ' and CBool checks the box. "N", an empty string or any other value leaves it
            ' unchecked.
            target.Checked = CBool(IIf(Container.DataItem("Verify") = "Y", "True", "False"))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control71() As System.Web.UI.DataBoundLiteralControl
            Dim ctrl As System.Web.UI.DataBoundLiteralControl
            ' There are three static and two bound slots: the verified image, a line break, the
            ' rejected image, and then a new cell.
            ctrl = New System.Web.UI.DataBoundLiteralControl(3, 2)
            ctrl.TemplateControl = Me
            ' The first static string closes the ClsVerify cell opened by the earlier literal and
            ' opens a centered approval cell for the status images.
            ctrl.SetStaticString(0, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td class=""ClsApproval"" align=""center"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(1, vbCrLf & "                                                ")
            ctrl.SetStaticString(2, vbCrLf & "                                                " & vbCrLf & "                                            </td>" & vbCrLf & "                                            <td class=""ClsApproval"">" & vbCrLf & "                                                ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control71
            Return ctrl
        End Function

        Public Sub __DataBind__control71(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
            Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            ' This uses the same Verify = "Y" test as the verify checkbox, so the Approved image
            ' appears exactly when that box is checked.
            target.SetDataBoundString(0, System.Convert.ToString(IIf(Container.DataItem("Verify") = "Y", "<img src='../Img/Approved.png' alt='' title='Verified by Pharmacist'  style='padding: 0px;cursor: pointer;'>", ""), System.Globalization.CultureInfo.CurrentCulture))
            ' When Reject equals "True", the Rejected image is shown. A row flagged both ways
            ' shows both images side by side.
            target.SetDataBoundString(1, System.Convert.ToString(IIf(Container.DataItem("Reject") = "True", "<img src='../Img/Rejected.png' alt='' title='Rejected by Pharmacist'  style='padding: 0px;cursor: pointer;'>", ""), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control72() As System.Web.UI.WebControls.ImageButton
            Dim ctrl As System.Web.UI.WebControls.ImageButton
            ctrl = New System.Web.UI.WebControls.ImageButton()
            ctrl.TemplateControl = Me
            ' The theme's stylesheet skin is applied before the explicit properties, so the
            ' ImageUrl, CssClass and other values set below override the skin.
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ImageUrl = "../Img/Edit.png"
            CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "padding: 2px")
            ' Clicking raises a command with the name "EditRow" and the row's ItemSlno as its
            ' argument. The repeater receives these through its ItemCommand event.
            ctrl.CommandName = "EditRow"
            ctrl.CssClass = "NewButton"
            ctrl.ID = "ExtrFoodBtnEdit"
            ctrl.ToolTip = "Edit Item"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control72
            Return ctrl
        End Function

        Public Sub __DataBinding__control72(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Dim target As System.Web.UI.WebControls.ImageButton = CType(sender, System.Web.UI.WebControls.ImageButton)
            Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            ' The string result is inverted and then converted. Reject "True" gives "false", so
            ' CBool hides the button. Any other Reject value gives "true", so the button is
            ' visible.
            target.Visible = CBool(IIf(Container.DataItem("Reject") = "True", "false", "true"))
            ' ItemSlno identifies the row for the command handler. A DBNull value passes an empty
            ' argument.
            target.CommandArgument = System.Convert.ToString(Container.DataItem("ItemSlno"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control73() As System.Web.UI.DataBoundLiteralControl
            Dim ctrl As System.Web.UI.DataBoundLiteralControl
            ' The single bound slot sits inside the img tag, between static0 and static1. It
            ' supplies that tag's style attribute rather than content.
            ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                                <img src='../Img/remarks.png' id=""ImgRejRemarks"" alt='' ")
            ctrl.SetStaticString(1, " />" & vbCrLf & "                                            </td>" & vbCrLf & "                                            <td class=""ClsApproval"">" & vbCrLf & "                                                ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control73
            Return ctrl
        End Function

        Public Sub __DataBind__control73(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
            Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            ' The remarks icon shows only on rejected rows, which is the opposite of the edit and
            ' delete buttons. A row therefore shows either the remarks icon or the action buttons,
            ' never both.
            target.SetDataBoundString(0, System.Convert.ToString(IIf(Container.DataItem("Reject") = "True", "style='cursor:pointer;'", "style='display:none;cursor:pointer;'"), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control74() As System.Web.UI.WebControls.ImageButton
            Dim ctrl As System.Web.UI.WebControls.ImageButton
            ctrl = New System.Web.UI.WebControls.ImageButton()
            ctrl.TemplateControl = Me
            ' As with the edit button, the skin is applied first so the properties set below take
            ' precedence.
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ExtrFoodBtnCancel"
            CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("title", "Clear")
            CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "padding: 0px;" & vbCrLf & "                                                    cursor: pointer;")
            ctrl.CssClass = "NewButton"
            ctrl.ImageUrl = "../Img/Clear.png"
            ctrl.ToolTip = "Delete Row"
            ' A "DeleteRow" command with ItemSlno as its argument reaches the repeater's
            ' ItemCommand the same way the edit command does.
            ctrl.CommandName = "DeleteRow"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control74
            Return ctrl
        End Function

        Public Sub __DataBinding__control74(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Dim target As System.Web.UI.WebControls.ImageButton = CType(sender, System.Web.UI.WebControls.ImageButton)
            Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            ' This uses the same rule as the edit button, so on a rejected row both action buttons
            ' disappear together.
            target.Visible = CBool(IIf(Container.DataItem("Reject") = "True", "false", "true"))
            target.CommandArgument = System.Convert.ToString(Container.DataItem("ItemSlno"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

    End Class

End Namespace
