Option Explicit On


Namespace ASP
Partial Public Class emr_drugscheduleapproval_aspx
    Inherits Global.EMR_DrugScheduleApproval

    ''' <summary>
    ''' Fills a repeater's per-row hidden input fields, each with one column of the row being bound.
    ''' Each builder function here creates an HtmlInputHidden, ties it to this page, gives it a
    ''' fixed ID and subscribes the matching DataBinding handler. When the repeater binds a row,
    ''' that handler casts the field's binding container to a RepeaterItem, reads one named column
    ''' from its DataItem and writes the value, formatted for the current culture, into the field's
    ''' Value. Each RepeaterItem is a naming container, so the same IDs repeat once per row without
    ''' clashing, and a row's values can be read back with FindControl on that item. A handler runs
    ''' only if its builder attached it before the repeater calls DataBind.
    ''' </summary>
    Public Sub __DataBinding__control22(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        ' The cast requires that this handler is attached only to an HtmlInputHidden; wiring it to
        ' any other control type makes CType throw InvalidCastException when binding starts.
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        ' BindingContainer is a RepeaterItem only while the field sits inside one of the
        ' repeater's templates, and the cast throws if the field is moved under another kind of
        ' container. In a header or footer template the container is still a RepeaterItem, but its
        ' DataItem is Nothing, so the column lookup on the next line would fail there.
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' DataItem is read late-bound by column name, so a data source without an "ItemSlno"
        ' column fails at bind time, not at compile time. Convert.ToString turns Nothing and
        ' DBNull into an empty string, so a null column gives an empty hidden field rather than an
        ' exception.
        target.Value = System.Convert.ToString(Container.DataItem("ItemSlno"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control23 builds the control __control23.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control23() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' The builder is marked DebuggerNonUserCode, so the debugger steps over it by default; set
        ' a breakpoint inside it if you need to watch a field being created.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ' Setting TemplateControl to the page makes this page the field's owning template, which
        ' is the same object that holds the DataBinding handler wired below.
        __ctrl.TemplateControl = Me
        ' Writes the type attribute through IAttributeAccessor so that the rendered tag carries
        ' type="hidden" in its attribute collection, as the markup declares it.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' Any code that looks this field up with FindControl on a RepeaterItem must use this exact
        ' string, and the string must stay unique within one item.
        __ctrl.ID = "hdnDBSerialNo"
        ' The handler has to be attached here, before the repeater binds. If this line is removed,
        ' the field still renders, but with an empty value.
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control23
        ' The field is returned without a parent, so the caller is responsible for adding it to
        ' the item's control tree.
        Return __ctrl
    End Function

    Public Sub __DataBinding__control23(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        ' This has the same cast rule as the handlers above: the sender must be an
        ' HtmlInputHidden, or the bind throws.
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The column is "DbSerialNo" while the field ID is hdnDBSerialNo. The two names are paired
        ' only by this handler, so rename them together.
        target.Value = System.Convert.ToString(Container.DataItem("DbSerialNo"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control24 builds the control __control24.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control24() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ' The template owner is set before the ID and handler, in the same order every builder
        ' here uses.
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' The ID hdnItemCancel is the key by which this row's cancel value is located within its
        ' RepeaterItem.
        __ctrl.ID = "hdnItemCancel"
        ' Pairs this field with __DataBinding__control24. A mismatched pairing would silently fill
        ' the field from the wrong column.
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control24
        Return __ctrl
    End Function

    Public Sub __DataBinding__control24(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        ' The sender is the field itself, because the DataBinding event is raised by the control
        ' that is being bound.
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The value arrives as text. If ItemCancel holds a Boolean, Convert.ToString yields "True"
        ' or "False", and anything comparing the posted value has to use those exact strings.
        target.Value = System.Convert.ToString(Container.DataItem("ItemCancel"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control25 builds the control __control25.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control25() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' The ID hdnItemOrder pairs with the ItemOrder column read in __DataBinding__control25.
        __ctrl.ID = "hdnItemOrder"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control25
        Return __ctrl
    End Function

    Public Sub __DataBinding__control25(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        ' The sender is cast to HtmlInputHidden, so this handler works only on that control type.
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Numbers are formatted with ToString and no format string, so no group separators are
        ' added. For example, an ItemOrder of 1000 is written as "1000" in any culture.
        target.Value = System.Convert.ToString(Container.DataItem("ItemOrder"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control26 builds the control __control26.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control26() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' The ID is hdnGenName, but the column it receives is GenericName. The pairing exists only
        ' in the handler below.
        __ctrl.ID = "hdnGenName"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control26
        Return __ctrl
    End Function

    Public Sub __DataBinding__control26(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        ' The sender is cast to HtmlInputHidden, so this handler works only on that control type.
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Text columns pass through unchanged. Null becomes an empty string, so an empty field
        ' cannot tell a missing name apart from a blank one.
        target.Value = System.Convert.ToString(Container.DataItem("GenericName"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control27 builds the control __control27.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control27() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' The ID hdnGenCode pairs with the GenericCode column.
        __ctrl.ID = "hdnGenCode"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control27
        Return __ctrl
    End Function

    Public Sub __DataBinding__control27(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        ' The sender is cast to HtmlInputHidden, so this handler works only on that control type.
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The code is stored as text. If the column is numeric, leading zeros are not preserved,
        ' because the number is converted rather than the text copied.
        target.Value = System.Convert.ToString(Container.DataItem("GenericCode"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control28 builds the control __control28.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control28() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' The ID hdnMedName pairs with the MedName column.
        __ctrl.ID = "hdnMedName"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control28
        Return __ctrl
    End Function

    Public Sub __DataBinding__control28(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' A missing MedName column raises an error at bind time for every row, not only for rows
        ' where the value is empty.
        target.Value = System.Convert.ToString(Container.DataItem("MedName"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control29 builds the control __control29.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control29() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' The ID hdnMedCode pairs with the MedCode column.
        __ctrl.ID = "hdnMedCode"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control29
        Return __ctrl
    End Function

    Public Sub __DataBinding__control29(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Fills the field from MedCode using the same culture-aware conversion as the other
        ' handlers, so null gives an empty string.
        target.Value = System.Convert.ToString(Container.DataItem("MedCode"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control30 builds the control __control30.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control30() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' The ID hdnMedCateg pairs with the MedCateg column.
        __ctrl.ID = "hdnMedCateg"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control30
        Return __ctrl
    End Function

    Public Sub __DataBinding__control30(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Writes MedCateg into the field. Whatever type the column has, the value crosses to the
        ' browser as a string.
        target.Value = System.Convert.ToString(Container.DataItem("MedCateg"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control31 builds the control __control31.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control31() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' The ID is hdnStrength, but the column it receives is MedStrength, not "Strength".
        __ctrl.ID = "hdnStrength"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control31
        Return __ctrl
    End Function

    Public Sub __DataBinding__control31(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' If MedStrength is a decimal such as 0.5, the current culture's decimal separator is
        ' used, giving "0,5" under a culture that writes decimals with a comma.
        target.Value = System.Convert.ToString(Container.DataItem("MedStrength"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control32 builds the control __control32.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control32() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' The ID hdnQty pairs with the Qty column.
        __ctrl.ID = "hdnQty"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control32
        Return __ctrl
    End Function

    Public Sub __DataBinding__control32(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Qty is formatted with CurrentCulture, so 2.5 becomes "2,5" under a comma-decimal
        ' culture. Code that parses the posted value with a different culture would misread it as
        ' 25 or reject it.
        target.Value = System.Convert.ToString(Container.DataItem("Qty"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control33 builds the control __control33.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control33() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' The ID is hdnUomCode, but the column it receives is QtyUomCode.
        __ctrl.ID = "hdnUomCode"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control33
        Return __ctrl
    End Function

    Public Sub __DataBinding__control33(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Writes the quantity's unit code, read from QtyUomCode, into this row's field.
        target.Value = System.Convert.ToString(Container.DataItem("QtyUomCode"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control34 builds the control __control34.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control34() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' The ID is hdnUom, but the column it receives is QtyUom. This is a different field from
        ' hdnUomCode in the same row.
        __ctrl.ID = "hdnUom"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control34
        Return __ctrl
    End Function

    Public Sub __DataBinding__control34(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Writes the unit text, read from QtyUom; a null unit becomes an empty string.
        target.Value = System.Convert.ToString(Container.DataItem("QtyUom"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control35 builds the control __control35.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control35() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' The ID hdnDosage pairs with the Dosage column.
        __ctrl.ID = "hdnDosage"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control35
        Return __ctrl
    End Function

    Public Sub __DataBinding__control35(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Writes Dosage as text. Its companion code column is bound by the next handler.
        target.Value = System.Convert.ToString(Container.DataItem("Dosage"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control36 builds the control __control36.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control36() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' The ID hdnDosageCode pairs with the DosageCode column.
        __ctrl.ID = "hdnDosageCode"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control36
        Return __ctrl
    End Function

    Public Sub __DataBinding__control36(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Writes DosageCode into the field; if the column is absent from the data item, binding
        ' throws for the row.
        target.Value = System.Convert.ToString(Container.DataItem("DosageCode"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control37 builds the control __control37.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control37() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' The ID hdnDosageDSCode pairs with the DosageDSCode column, a column separate from
        ' DosageCode.
        __ctrl.ID = "hdnDosageDSCode"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control37
        Return __ctrl
    End Function

    Public Sub __DataBinding__control37(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Writes DosageDSCode using the same conversion rules as the other handlers: null and
        ' DBNull both give an empty string.
        target.Value = System.Convert.ToString(Container.DataItem("DosageDSCode"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control38 builds the control __control38.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control38() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' The ID hdnDosageTime pairs with the DosageTime column.
        __ctrl.ID = "hdnDosageTime"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control38
        Return __ctrl
    End Function

    Public Sub __DataBinding__control38(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' If DosageTime is a DateTime, ToString with CurrentCulture uses that culture's general
        ' date and time pattern. The same moment can therefore render as different text, for
        ' example with a day-first or month-first date, depending on the culture the request runs
        ' under.
        target.Value = System.Convert.ToString(Container.DataItem("DosageTime"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control39 builds the control __control39.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control39() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' The ID hdnDosageQty pairs with the DosageQty column.
        __ctrl.ID = "hdnDosageQty"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control39
        Return __ctrl
    End Function

    Public Sub __DataBinding__control39(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' DosageQty follows the same culture rule as Qty, so a fractional dose uses the current
        ' culture's decimal separator.
        target.Value = System.Convert.ToString(Container.DataItem("DosageQty"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control40 builds the control __control40.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control40() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' The ID hdnRoute pairs with the Route column.
        __ctrl.ID = "hdnRoute"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control40
        Return __ctrl
    End Function

    Public Sub __DataBinding__control40(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Writes Route as display text; the matching code is in the RouteCode field.
        target.Value = System.Convert.ToString(Container.DataItem("Route"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control41 builds the control __control41.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control41() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' The ID hdnRouteCode pairs with the RouteCode column.
        __ctrl.ID = "hdnRouteCode"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control41
        Return __ctrl
    End Function

    Public Sub __DataBinding__control41(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Writes RouteCode into the field; null becomes an empty string.
        target.Value = System.Convert.ToString(Container.DataItem("RouteCode"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control42 builds the control __control42.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control42() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' The ID hdnTime pairs with the Time column.
        __ctrl.ID = "hdnTime"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control42
        Return __ctrl
    End Function

    Public Sub __DataBinding__control42(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Time is converted with CurrentCulture, so if it is a date or time value, its text form
        ' depends on the request's culture, the same as DosageTime.
        target.Value = System.Convert.ToString(Container.DataItem("Time"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control43 builds the control __control43.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control43() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' The ID hdnRemark must stay unique within one repeater item for FindControl lookups on
        ' that item.
        __ctrl.ID = "hdnRemark"
        ' Subscribes __DataBinding__control43, which is expected to fill this field when the
        ' repeater binds the row.
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control43
        ' Returned without a parent, like every field built here; the caller adds it to the item's
        ' control tree.
        Return __ctrl
    End Function

End Class
End Namespace
