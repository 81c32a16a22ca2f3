' Builds the per-row controls of a repeater item template and fills each one from that row's data
' when the row is data-bound. Each `__BuildControl__` function creates one control, sets its id
' and attributes, and attaches a `DataBinding` handler; each handler reads one or more named
' fields from the `RepeaterItem`'s `DataItem` and writes them into the control. Hidden inputs
' carry raw field values in the row's markup. Table cells wrap `DataBoundLiteralControl` children
' whose text is HTML-encoded, while some cells are emitted directly as literal markup. Controls
' must be built and placed inside a `RepeaterItem` before binding, because every handler casts
' `BindingContainer` to `RepeaterItem`.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Globalization

Namespace ASP

    Partial Public Class emr_drugscheduleapproval_aspx
        Inherits Global.EMR_DrugScheduleApproval

#Region "RepeaterTemplatePatient"

        ''' <summary>
        ''' Runs when the containing row is data-bound and copies the row's Remarks field into the
        ''' hidden input's value. `CType` on `BindingContainer` throws `InvalidCastException` if the
        ''' control is ever bound outside a `RepeaterItem`. A `DBNull` or Nothing field becomes an
        ''' empty string through `Convert.ToString`, so a missing remark gives an empty value rather
        ''' than an exception.
        ''' </summary>
        Public Sub __DataBinding__control43(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = System.Convert.ToString(container.DataItem("Remarks"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' The debugger attribute makes the debugger step over this builder. Setting
        ''' `TemplateControl` ties the control to this page for resolving paths and template
        ''' context.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control44() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnRemarkCode"
            ' The handler is attached here, so the value is filled only when `DataBind` runs on
            ' the row, not when the control is built.
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control44
            Return hidden
        End Function

        ''' <summary>
        ''' Fills the hidden input with RemarksCode. The Remarks text itself goes into a separate
        ''' hidden input, so both are available per row.
        ''' </summary>
        Public Sub __DataBinding__control44(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = System.Convert.ToString(container.DataItem("RemarksCode"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Builds the row's hidden input with id hdnDay. The server id is fixed, but inside a
        ''' repeater the rendered client id gets the item's naming-container prefix, so ids stay
        ''' distinct across rows.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control45() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnDay"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control45
            Return hidden
        End Function

        ''' <summary>
        ''' Copies Day using the current thread culture, so a numeric or date value is formatted the
        ''' way the server culture writes it.
        ''' </summary>
        Public Sub __DataBinding__control45(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = System.Convert.ToString(container.DataItem("Day"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Builds the hidden input for the row's PeriodType, following the same create, tag, id and
        ''' handler steps as the other hidden fields.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control46() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnPeriodType"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control46
            Return hidden
        End Function

        ''' <summary>
        ''' Copies PeriodType into the hidden value. The value is read only when the row is bound,
        ''' so changing the data source after binding does not update it.
        ''' </summary>
        Public Sub __DataBinding__control46(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = System.Convert.ToString(container.DataItem("PeriodType"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Builds the hidden input that carries the row's Total.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control47() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnTotal"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control47
            Return hidden
        End Function

        ''' <summary>
        ''' Total is converted with `CultureInfo.CurrentCulture`. For example, a decimal 1.5 renders
        ''' as "1.5" under en-US but as "1,5" under de-DE, so any code reading this value back must
        ''' use the same culture.
        ''' </summary>
        Public Sub __DataBinding__control47(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = System.Convert.ToString(container.DataItem("Total"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Builds the hidden input hdnStatus for the row.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control48() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnStatus"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control48
            Return hidden
        End Function

        ''' <summary>
        ''' Copies Status into the hidden value. A null field becomes an empty string.
        ''' </summary>
        Public Sub __DataBinding__control48(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = System.Convert.ToString(container.DataItem("Status"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Builds the hidden input hdnMark for the row.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control49() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnMark"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control49
            Return hidden
        End Function

        ''' <summary>
        ''' Copies the Mark field into the hidden value.
        ''' </summary>
        Public Sub __DataBinding__control49(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = System.Convert.ToString(container.DataItem("Mark"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Builds the hidden input hdnExternal for the row.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control50() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnExternal"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control50
            Return hidden
        End Function

        ''' <summary>
        ''' Copies the External field. If the column is Boolean, `Convert.ToString` writes "True" or
        ''' "False".
        ''' </summary>
        Public Sub __DataBinding__control50(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = System.Convert.ToString(container.DataItem("External"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Builds the hidden input hdnOnceOnly for the row.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control51() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnOnceOnly"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control51
            Return hidden
        End Function

        ''' <summary>
        ''' Copies OnceOnly as text, with the same culture-dependent conversion as the other hidden
        ''' fields.
        ''' </summary>
        Public Sub __DataBinding__control51(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = System.Convert.ToString(container.DataItem("OnceOnly"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Builds the hidden input hdnPdcSlno for the row.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control52() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnPdcSlno"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control52
            Return hidden
        End Function

        ''' <summary>
        ''' Copies PdcSlno into the hidden value for this row.
        ''' </summary>
        Public Sub __DataBinding__control52(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = System.Convert.ToString(container.DataItem("PdcSlno"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Builds a literal with two static pieces and one bound piece, rendered in the order
        ''' static0, bound0, static1. The second static piece closes a td, so this literal ends a
        ''' cell that it does not open itself.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control53() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                                ")
            literal.SetStaticString(1, vbCrLf & "                                            </td>" & vbCrLf & "                                            ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control53
            Return literal
        End Function

        Public Sub __DataBind__control53(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
            ' Writes ItemSlno into the bound slot after HTML-encoding it. For example, a value
            ' "<1>" renders as "&lt;1&gt;", so data cannot inject markup into the cell.
            literal.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("ItemSlno"), CultureInfo.CurrentCulture)))
        End Sub

        ''' <summary>
        ''' Builds the literal placed inside the tdGenericName cell. Its two static strings only add
        ''' line breaks and indentation around the bound text.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control55() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.SetStaticString(0, vbCrLf & "                                                ")
            literal.SetStaticString(1, vbCrLf & "                                            ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control55
            Return literal
        End Function

        ''' <summary>
        ''' Fills the literal's single bound slot with the encoded GenericName.
        ''' </summary>
        Public Sub __DataBind__control55(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("GenericName"), CultureInfo.CurrentCulture)))
        End Sub

        ''' <summary>
        ''' Builds a server-side td with id tdGenericName so that page code can find the cell per
        ''' row. The style value contains a line break, which CSS treats as whitespace.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control54() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            cell.TemplateControl = Me
            cell.ID = "tdGenericName"
            DirectCast(cell, IAttributeAccessor).SetAttribute("style", "word-break: break-word; text-align: left;" & vbCrLf & "                                                white-space: normal;")
            Dim literal As DataBoundLiteralControl = __BuildControl__control55()
            ' Adding the literal as a parsed child makes it render inside the td and get its
            ' `DataBinding` event when the row binds.
            DirectCast(cell, IParserAccessor).AddParsedSubObject(literal)
            Return cell
        End Function

        ''' <summary>
        ''' Builds the literal for the tdBrandName cell, using the same two-static, one-bound
        ''' layout.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control57() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.SetStaticString(0, vbCrLf & "                                                ")
            literal.SetStaticString(1, vbCrLf & "                                            ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control57
            Return literal
        End Function

        ''' <summary>
        ''' Fills the brand cell with the encoded MedName field.
        ''' </summary>
        Public Sub __DataBind__control57(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("MedName"), CultureInfo.CurrentCulture)))
        End Sub

        ''' <summary>
        ''' Builds the tdBrandName cell with word-breaking and left alignment, so that long names
        ''' wrap inside the cell.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control56() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            cell.TemplateControl = Me
            cell.ID = "tdBrandName"
            DirectCast(cell, IAttributeAccessor).SetAttribute("style", "word-break: break-word; text-align: left;" & vbCrLf & "                                                white-space: normal;")
            Dim literal As DataBoundLiteralControl = __BuildControl__control57()
            DirectCast(cell, IParserAccessor).AddParsedSubObject(literal)
            Return cell
        End Function

        ''' <summary>
        ''' Builds the literal for the tdStrength cell.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control59() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.SetStaticString(0, vbCrLf & "                                                ")
            literal.SetStaticString(1, vbCrLf & "                                            ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control59
            Return literal
        End Function

        ''' <summary>
        ''' Fills the strength cell with the encoded MedStrength field.
        ''' </summary>
        Public Sub __DataBind__control59(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("MedStrength"), CultureInfo.CurrentCulture)))
        End Sub

        ''' <summary>
        ''' Builds the tdStrength cell with a left padding and puts the strength literal inside it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control58() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            cell.TemplateControl = Me
            cell.ID = "tdStrength"
            DirectCast(cell, IAttributeAccessor).SetAttribute("style", "padding-left: 5px;")
            Dim literal As DataBoundLiteralControl = __BuildControl__control59()
            DirectCast(cell, IParserAccessor).AddParsedSubObject(literal)
            Return cell
        End Function

        ''' <summary>
        ''' Builds the literal that is nested in the cell with id tdDosage.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control61() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.SetStaticString(0, vbCrLf & "                                                ")
            literal.SetStaticString(1, vbCrLf & "                                            ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control61
            Return literal
        End Function

        ''' <summary>
        ''' Fills that literal with the Qty field, so the cell named tdDosage shows Qty. The Dosage
        ''' field itself is rendered by the first raw cell of the five-part literal further down.
        ''' </summary>
        Public Sub __DataBind__control61(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("Qty"), CultureInfo.CurrentCulture)))
        End Sub

        ''' <summary>
        ''' Builds the tdDosage cell. Its attribute and id are set in the opposite order to the
        ''' other cells, which has no effect on the output.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control60() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            cell.TemplateControl = Me
            DirectCast(cell, IAttributeAccessor).SetAttribute("style", "text-align: left; padding-right: 50px")
            cell.ID = "tdDosage"
            Dim literal As DataBoundLiteralControl = __BuildControl__control61()
            DirectCast(cell, IParserAccessor).AddParsedSubObject(literal)
            Return cell
        End Function

        ''' <summary>
        ''' Builds the literal for the tdUom cell.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control63() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.SetStaticString(0, vbCrLf & "                                                ")
            literal.SetStaticString(1, vbCrLf & "                                            ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control63
            Return literal
        End Function

        ''' <summary>
        ''' Fills the unit cell with the encoded QtyUom field.
        ''' </summary>
        Public Sub __DataBind__control63(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("QtyUom"), CultureInfo.CurrentCulture)))
        End Sub

        ''' <summary>
        ''' Builds the tdUom cell without style attributes, which leaves it to the table's default
        ''' layout.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control62() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            cell.TemplateControl = Me
            cell.ID = "tdUom"
            Dim literal As DataBoundLiteralControl = __BuildControl__control63()
            DirectCast(cell, IParserAccessor).AddParsedSubObject(literal)
            Return cell
        End Function

        ''' <summary>
        ''' Emits four plain td cells as one literal. Five static pieces alternate with four bound
        ''' pieces: static0, bound0, static1, bound1, static2, bound2, static3, bound3, static4.
        ''' These cells have no server ids, so page code cannot look them up the way it can the td
        ''' controls above.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control64() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(5, 4)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                            <td style=""text-align: left; padding-right: 50px;"">" & vbCrLf & "                                                ")
            literal.SetStaticString(1, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""word-break: break-word; text-align: left; white-space: normal;"">" & vbCrLf & "                                                ")
            literal.SetStaticString(2, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td>" & vbCrLf & "                                                ")
            literal.SetStaticString(3, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""word-break: break-word; text-align: left; white-space: normal;"">" & vbCrLf & "                                                ")
            literal.SetStaticString(4, vbCrLf & "                                            </td>" & vbCrLf & "                                            ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control64
            Return literal
        End Function

        ''' <summary>
        ''' The bound slot index decides which cell a field lands in. Slot 0 goes into the first td
        ''' after static0, slot 1 into the second, and so on. Reordering these calls moves the
        ''' values between columns.
        ''' </summary>
        Public Sub __DataBind__control64(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
            ' Dosage is encoded and placed in the first cell, which is left-aligned with right
            ' padding.
            literal.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("Dosage"), CultureInfo.CurrentCulture)))
            ' Route fills the second cell, which wraps long text.
            literal.SetDataBoundString(1, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("Route"), CultureInfo.CurrentCulture)))
            ' Time fills the third, unstyled cell.
            literal.SetDataBoundString(2, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("Time"), CultureInfo.CurrentCulture)))
            ' Remarks is shown here as encoded visible text, in addition to the raw copy held in
            ' the row's hidden input.
            literal.SetDataBoundString(3, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("Remarks"), CultureInfo.CurrentCulture)))
        End Sub

        ''' <summary>
        ''' Builds a literal with three static pieces and two bound pieces, rendered as static0,
        ''' bound0, static1, bound1, static2. Its attached handler supplies the two bound values
        ''' when the row binds.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control66() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(3, 2)
            literal.SetStaticString(0, vbCrLf & "                                                ")
            literal.SetStaticString(1, vbCrLf & "                                                ")
            literal.SetStaticString(2, vbCrLf & "                                            ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control66
            Return literal
        End Function

#End Region

    End Class

End Namespace
