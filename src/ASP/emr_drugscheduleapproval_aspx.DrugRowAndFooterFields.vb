' Builds, in code, the server control tree for one table row and for a set of footer input fields
' of a page class that inherits EMR_DrugScheduleApproval. __BuildControl__control21 fills a
' container it is handed with a <tr>, appending literal markup, hidden inputs, table cells,
' data-bound literals, check boxes and image buttons in the order they must render. The functions
' after it each create one footer control: a hidden field, a text box or an image button. The cell
' builders (control80, control83, control87, control89, control91) call their input builders and
' wrap the results in a named <td>. Rendering follows the order of the AddParsedSubObject calls,
' so moving or dropping a call changes the emitted HTML.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Namespace ASP
Partial Class emr_drugscheduleapproval_aspx

    Inherits Global.EMR_DrugScheduleApproval

    ''' <summary>
    ''' Fills the given container with one table row. The first cell is 3% wide and holds 31 hidden
    ''' inputs, from control22 through control52, separated by whitespace literals. After them come
    ''' data-bound literals, server-side cells, a check box and one more hidden input. The row ends
    ''' with a right-aligned cell of class ClsVerify that holds a second check box and two image
    ''' buttons. The raw &lt;tr&gt; and &lt;td&gt; tags live in the literal strings, so a builder
    ''' call can only be moved together with the literals around it without breaking the nesting of
    ''' the emitted HTML.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control21(ByVal __ctrl As System.Web.UI.Control)

        ' AddParsedSubObject is reachable from here only through the IParserAccessor interface.
        ' For an ordinary Control it appends the object to the Controls collection, so the call
        ' order below is the child order and therefore the render order.
        Dim __parser As System.Web.UI.IParserAccessor = __ctrl

        ' The ChrW(13) and ChrW(10) pairs plus the indentation reproduce the declared markup's
        ' line breaks in the output. This literal opens the row and its first cell, which the
        ' hidden inputs that follow then fill.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        <tr>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            <td style=""width: 3%;"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        ' Each hidden input renders as <input type="hidden"> inside the first cell. It takes no
        ' visible space, but its value is sent with any form post that includes this row.
        Dim __ctrl1 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control22()

        __parser.AddParsedSubObject(__ctrl1)

        ' This separator carries no tags, only a line break and indentation, and it repeats
        ' between every pair of hidden inputs.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        Dim __ctrl2 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control23()

        __parser.AddParsedSubObject(__ctrl2)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        Dim __ctrl3 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control24()

        __parser.AddParsedSubObject(__ctrl3)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        Dim __ctrl4 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control25()

        __parser.AddParsedSubObject(__ctrl4)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        Dim __ctrl5 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control26()

        __parser.AddParsedSubObject(__ctrl5)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        Dim __ctrl6 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control27()

        __parser.AddParsedSubObject(__ctrl6)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        Dim __ctrl7 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control28()

        __parser.AddParsedSubObject(__ctrl7)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        Dim __ctrl8 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control29()

        __parser.AddParsedSubObject(__ctrl8)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        Dim __ctrl9 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control30()

        __parser.AddParsedSubObject(__ctrl9)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        Dim __ctrl10 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control31()

        __parser.AddParsedSubObject(__ctrl10)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        Dim __ctrl11 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control32()

        __parser.AddParsedSubObject(__ctrl11)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        Dim __ctrl12 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control33()

        __parser.AddParsedSubObject(__ctrl12)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        Dim __ctrl13 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control34()

        __parser.AddParsedSubObject(__ctrl13)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        Dim __ctrl14 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control35()

        __parser.AddParsedSubObject(__ctrl14)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        Dim __ctrl15 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control36()

        __parser.AddParsedSubObject(__ctrl15)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        Dim __ctrl16 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control37()

        __parser.AddParsedSubObject(__ctrl16)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        Dim __ctrl17 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control38()

        __parser.AddParsedSubObject(__ctrl17)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        Dim __ctrl18 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control39()

        __parser.AddParsedSubObject(__ctrl18)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        Dim __ctrl19 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control40()

        __parser.AddParsedSubObject(__ctrl19)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        Dim __ctrl20 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control41()

        __parser.AddParsedSubObject(__ctrl20)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        ' The local names skip __ctrl21. Each local is used once, on the line after it is
        ' assigned, so the gap in numbering has no effect.
        Dim __ctrl22 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control42()

        __parser.AddParsedSubObject(__ctrl22)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        Dim __ctrl23 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control43()

        __parser.AddParsedSubObject(__ctrl23)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        Dim __ctrl24 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control44()

        __parser.AddParsedSubObject(__ctrl24)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        Dim __ctrl25 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control45()

        __parser.AddParsedSubObject(__ctrl25)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        Dim __ctrl26 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control46()

        __parser.AddParsedSubObject(__ctrl26)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        Dim __ctrl27 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control47()

        __parser.AddParsedSubObject(__ctrl27)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        Dim __ctrl28 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control48()

        __parser.AddParsedSubObject(__ctrl28)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        Dim __ctrl29 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control49()

        __parser.AddParsedSubObject(__ctrl29)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        Dim __ctrl30 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control50()

        __parser.AddParsedSubObject(__ctrl30)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        Dim __ctrl31 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control51()

        __parser.AddParsedSubObject(__ctrl31)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        Dim __ctrl32 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control52()

        __parser.AddParsedSubObject(__ctrl32)

        ' This data-bound literal comes directly after the last hidden input, with no whitespace
        ' separator. A DataBoundLiteralControl builds its text from fixed fragments and from
        ' strings set during data binding, so the bound parts only appear once DataBind has run on
        ' the row.
        Dim __ctrl33 As Global.System.Web.UI.DataBoundLiteralControl = __BuildControl__control53()

        __parser.AddParsedSubObject(__ctrl33)

        ' An HtmlTableCell renders its own opening and closing <td> tags. Unlike the literals, it
        ' needs no surrounding tag text.
        Dim __ctrl34 As Global.System.Web.UI.HtmlControls.HtmlTableCell = __BuildControl__control54()

        __parser.AddParsedSubObject(__ctrl34)

        ' The four server-side cells from control56, control58, control60 and control62 are
        ' appended back to back, with only these whitespace literals between them.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))

        Dim __ctrl36 As Global.System.Web.UI.HtmlControls.HtmlTableCell = __BuildControl__control56()

        __parser.AddParsedSubObject(__ctrl36)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))

        Dim __ctrl38 As Global.System.Web.UI.HtmlControls.HtmlTableCell = __BuildControl__control58()

        __parser.AddParsedSubObject(__ctrl38)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))

        Dim __ctrl40 As Global.System.Web.UI.HtmlControls.HtmlTableCell = __BuildControl__control60()

        __parser.AddParsedSubObject(__ctrl40)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))

        Dim __ctrl42 As Global.System.Web.UI.HtmlControls.HtmlTableCell = __BuildControl__control62()

        __parser.AddParsedSubObject(__ctrl42)

        ' This is another data-bound literal filled during data binding. It sits directly between
        ' two server-side cells, with no whitespace literal on either side.
        Dim __ctrl43 As Global.System.Web.UI.DataBoundLiteralControl = __BuildControl__control64()

        __parser.AddParsedSubObject(__ctrl43)

        Dim __ctrl44 As Global.System.Web.UI.HtmlControls.HtmlTableCell = __BuildControl__control65()

        __parser.AddParsedSubObject(__ctrl44)

        Dim __ctrl46 As Global.System.Web.UI.DataBoundLiteralControl = __BuildControl__control67()

        __parser.AddParsedSubObject(__ctrl46)

        ' This check box and the hidden input after it are the last children before the literal
        ' that emits a closing </td>.
        Dim __ctrl47 As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox = __BuildControl__control68()

        __parser.AddParsedSubObject(__ctrl47)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        Dim __ctrl48 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control69()

        __parser.AddParsedSubObject(__ctrl48)

        ' This literal closes the current cell and opens the right-aligned cell with class
        ' ClsVerify. Everything appended after it, up to the final literal, lands in that cell.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                             <td class=""ClsVerify"" align=""right"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                               "))

        ' The second check box is the first child of the ClsVerify cell. The data-bound literals
        ' that follow it are interleaved with the two image buttons.
        Dim __ctrl50 As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox = __BuildControl__control70()

        __parser.AddParsedSubObject(__ctrl50)

        Dim __ctrl51 As Global.System.Web.UI.DataBoundLiteralControl = __BuildControl__control71()

        __parser.AddParsedSubObject(__ctrl51)

        ' An ImageButton posts the form back when clicked. It then raises a Command event that
        ' bubbles up through its parent controls, so a containing control can react to it by
        ' command name.
        Dim __ctrl52 As Global.System.Web.UI.WebControls.ImageButton = __BuildControl__control72()

        __parser.AddParsedSubObject(__ctrl52)

        Dim __ctrl54 As Global.System.Web.UI.DataBoundLiteralControl = __BuildControl__control73()

        __parser.AddParsedSubObject(__ctrl54)

        Dim __ctrl55 As Global.System.Web.UI.WebControls.ImageButton = __BuildControl__control74()

        __parser.AddParsedSubObject(__ctrl55)

        ' This literal closes the ClsVerify cell and the row, which completes the markup opened by
        ' the first literal.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        </tr>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))

    End Sub

    ''' <summary>
    ''' Creates the hidden field hdn_FooterItemSlno with no initial value, so its Value reads as
    ''' empty until code or script fills it in.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control76() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()

        ' Assigning the page as TemplateControl ties the control to this page for
        ' template-relative work, such as resolving relative paths against the page's directory.
        __ctrl.TemplateControl = Me

        ' This records the type attribute in the attribute collection as the markup declared it.
        ' The value matches the hidden input type the control already has.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        ' The ID, combined with the naming container's prefix, becomes the rendered id and name.
        ' Any server lookup or client script that locates the field must use this exact string.
        __ctrl.ID = "hdn_FooterItemSlno"

        Return __ctrl

    End Function

    ''' <summary>
    ''' Builds hdn_FooterDbSerialNo. It follows the same pattern as hdn_FooterItemSlno but is
    ''' pre-filled.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control77() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()

        __ctrl.TemplateControl = Me

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        __ctrl.ID = "hdn_FooterDbSerialNo"

        ' The field starts as the text NIL rather than empty. A postback that never changed it
        ' therefore returns NIL, and a test for an empty string will not match this initial state.
        __ctrl.Value = "NIL"

        Return __ctrl

    End Function

    ''' <summary>
    ''' Builds hdn_FooterItemCancel. It is pre-filled with the single letter I, which a postback
    ''' returns unless client script or server code replaced it first.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control78() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()

        __ctrl.TemplateControl = Me

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        __ctrl.ID = "hdn_FooterItemCancel"

        __ctrl.Value = "I"

        Return __ctrl

    End Function

    ''' <summary>
    ''' Builds hdn_FooterItemOrder.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control79() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()

        __ctrl.TemplateControl = Me

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        __ctrl.ID = "hdn_FooterItemOrder"

        ' Setting an explicit empty value makes Value read as an empty string from the start. With
        ' no later assignment, the field posts back empty.
        __ctrl.Value = ""

        Return __ctrl

    End Function

    ''' <summary>
    ''' Builds txt_FooterGenericType, the first of the footer text boxes in the tab sequence. The
    ''' tabindex values 1 through 9 run GenericType, MedName, Strength, Qty, Uom, Dosage, Route,
    ''' Time, Remarks.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control81() As System.Web.UI.HtmlControls.HtmlInputText

        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText()

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")

        __ctrl.ID = "txt_FooterGenericType"

        ' The class list keeps its trailing space, which class matching ignores. Mandatory and
        ' clsDictList are only markers here; nothing in this code reads them.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory clsDictList ")

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 96%; padding-left: 1px;")

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("tabindex", "1")

        ' An empty readonly attribute is enough: its presence alone makes the browser refuse
        ' typing in the box.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "")

        ' Disabled renders the disabled attribute, and browsers do not submit disabled fields.
        ' Whatever this box shows is therefore not posted back. Disabled fields are also skipped
        ' by Tab, so among the footer boxes keyboard focus first reaches tabindex 3, because
        ' tabindex 2 is disabled as well.
        __ctrl.Disabled = True

        Return __ctrl

    End Function

    ''' <summary>
    ''' Builds hdn_FooterGenericCode, which starts empty. Control80 places it in the same cell as
    ''' txt_FooterGenericType.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control82() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        __ctrl.ID = "hdn_FooterGenericCode"

        Return __ctrl

    End Function

    ''' <summary>
    ''' Builds the server-side cell tdFooterGenericName. Its children, in order, are whitespace, the
    ''' locked generic-type text box from control81, whitespace, the hidden hdn_FooterGenericCode
    ''' from control82, and closing whitespace. HtmlTableCell is not a naming container, so both
    ''' inputs get their client id prefix from the same container as the cell itself.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control80() As System.Web.UI.HtmlControls.HtmlTableCell

        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlTableCell("td")

        __ctrl.TemplateControl = Me

        __ctrl.ID = "tdFooterGenericName"

        Dim __parser As System.Web.UI.IParserAccessor = __ctrl

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        Dim __ctrl1 As Global.System.Web.UI.HtmlControls.HtmlInputText = __BuildControl__control81()

        __parser.AddParsedSubObject(__ctrl1)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        Dim __ctrl2 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control82()

        __parser.AddParsedSubObject(__ctrl2)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))

        Return __ctrl

    End Function

    ''' <summary>
    ''' Builds txt_FooterMedName. It is locked in the same two ways as the generic-type box, with
    ''' the readonly attribute and Disabled, and it holds tabindex 2. The order in which its
    ''' attributes are set does not change the rendered result.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control84() As System.Web.UI.HtmlControls.HtmlInputText

        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText()

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")

        __ctrl.ID = "txt_FooterMedName"

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory clsDictList")

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "")

        __ctrl.Disabled = True

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 95%; padding-left: 1px;")

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("tabindex", "2")

        Return __ctrl

    End Function

    ''' <summary>
    ''' Builds hdn_FooterMedCode, which starts empty and goes into tdFooterBrandName next to the
    ''' med-name box.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control85() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        __ctrl.ID = "hdn_FooterMedCode"

        Return __ctrl

    End Function

    ''' <summary>
    ''' Builds hdn_FooterCateg, which starts empty. It is the third child of tdFooterBrandName.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control86() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        __ctrl.ID = "hdn_FooterCateg"

        Return __ctrl

    End Function

    ''' <summary>
    ''' Builds tdFooterBrandName. It wraps three inputs in this order, each preceded by a whitespace
    ''' literal: txt_FooterMedName, hdn_FooterMedCode and hdn_FooterCateg.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control83() As System.Web.UI.HtmlControls.HtmlTableCell

        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlTableCell("td")

        __ctrl.TemplateControl = Me

        __ctrl.ID = "tdFooterBrandName"

        Dim __parser As System.Web.UI.IParserAccessor = __ctrl

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        Dim __ctrl1 As Global.System.Web.UI.HtmlControls.HtmlInputText = __BuildControl__control84()

        __parser.AddParsedSubObject(__ctrl1)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        Dim __ctrl2 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control85()

        __parser.AddParsedSubObject(__ctrl2)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        Dim __ctrl3 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control86()

        __parser.AddParsedSubObject(__ctrl3)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))

        Return __ctrl

    End Function

    ''' <summary>
    ''' Builds txt_FooterStrength. It is editable, carries tabindex 3 and has no Mandatory class,
    ''' unlike most footer text boxes.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control88() As System.Web.UI.HtmlControls.HtmlInputText

        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText()

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")

        __ctrl.ID = "txt_FooterStrength"

        ' MaxLength renders a maxlength attribute, so the browser stops accepting characters after
        ' ten. For example, 1234567890 fits and an eleventh keystroke is refused. The limit is
        ' enforced in the browser only; nothing here trims a longer posted value.
        __ctrl.MaxLength = 10

        ' The line break and indentation inside the style value are only whitespace to CSS. The
        ' declarations still parse as width 90%, padding-left 1px and right-aligned text.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 90%;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                    padding-left: 1px; text-align: right")

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("tabindex", "3")

        Return __ctrl

    End Function

    ''' <summary>
    ''' Builds tdFooterStrength, which holds only the strength text box between two whitespace
    ''' literals.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control87() As System.Web.UI.HtmlControls.HtmlTableCell

        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlTableCell("td")

        __ctrl.TemplateControl = Me

        __ctrl.ID = "tdFooterStrength"

        Dim __parser As System.Web.UI.IParserAccessor = __ctrl

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        Dim __ctrl1 As Global.System.Web.UI.HtmlControls.HtmlInputText = __BuildControl__control88()

        __parser.AddParsedSubObject(__ctrl1)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))

        Return __ctrl

    End Function

    ''' <summary>
    ''' Builds txt_FooterQty, an editable box with the Mandatory class and tabindex 4.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control90() As System.Web.UI.HtmlControls.HtmlInputText

        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText()

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")

        __ctrl.ID = "txt_FooterQty"

        ' MaxLength 2 caps input at two characters. For example, 12 or 1. fits, but typing 1.5
        ' stops at 1. because the third keystroke is refused.
        __ctrl.MaxLength = 2

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory ")

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 90%; padding-left: 1px; text-align: right")

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("tabindex", "4")

        ' The handler's result is returned to the browser, and a false return cancels the
        ' keystroke before it reaches the box. Which keys are accepted is decided by numDotOnly.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onkeypress", "return numDotOnly(event);")

        Return __ctrl

    End Function

    ''' <summary>
    ''' Builds the cell whose ID is tdFooterDosage. Its single input is txt_FooterQty from
    ''' control90, surrounded by whitespace literals.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control89() As System.Web.UI.HtmlControls.HtmlTableCell

        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlTableCell("td")

        __ctrl.TemplateControl = Me

        __ctrl.ID = "tdFooterDosage"

        Dim __parser As System.Web.UI.IParserAccessor = __ctrl

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        Dim __ctrl1 As Global.System.Web.UI.HtmlControls.HtmlInputText = __BuildControl__control90()

        __parser.AddParsedSubObject(__ctrl1)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))

        Return __ctrl

    End Function

    ''' <summary>
    ''' Builds txt_FooterUom, an editable box with the Mandatory and clsDictList classes, tabindex 5
    ''' and 88% width.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control92() As System.Web.UI.HtmlControls.HtmlInputText

        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText()

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")

        __ctrl.ID = "txt_FooterUom"

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory clsDictList ")

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 88%; padding-left: 1px;")

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("tabindex", "5")

        Return __ctrl

    End Function

    ''' <summary>
    ''' Builds hdn_FooterUomCode, which starts empty and is placed after the Uom text box in
    ''' tdFooterUom.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control93() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        __ctrl.ID = "hdn_FooterUomCode"

        Return __ctrl

    End Function

    ''' <summary>
    ''' Builds tdFooterUom. Its children, in order, are whitespace, txt_FooterUom, whitespace,
    ''' hdn_FooterUomCode and closing whitespace.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control91() As System.Web.UI.HtmlControls.HtmlTableCell

        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlTableCell("td")

        __ctrl.TemplateControl = Me

        __ctrl.ID = "tdFooterUom"

        Dim __parser As System.Web.UI.IParserAccessor = __ctrl

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        Dim __ctrl1 As Global.System.Web.UI.HtmlControls.HtmlInputText = __BuildControl__control92()

        __parser.AddParsedSubObject(__ctrl1)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        Dim __ctrl2 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control93()

        __parser.AddParsedSubObject(__ctrl2)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))

        Return __ctrl

    End Function

    ''' <summary>
    ''' Builds txt_FooterDosage, an editable box with tabindex 6. A 1px top margin shifts it down
    ''' slightly within its line.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control94() As System.Web.UI.HtmlControls.HtmlInputText

        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText()

        __ctrl.TemplateControl = Me

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")

        __ctrl.ID = "txt_FooterDosage"

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory clsDictList ")

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 86%; padding-top: -1px; margin-top: 1px")

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("tabindex", "6")

        Return __ctrl

    End Function

    ''' <summary>
    ''' Builds hdn_FooterDosageCode, which starts empty.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control95() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()

        __ctrl.TemplateControl = Me

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        __ctrl.ID = "hdn_FooterDosageCode"

        Return __ctrl

    End Function

    ''' <summary>
    ''' Builds hdn_FooterDosageDSCode, which starts empty.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control96() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()

        __ctrl.TemplateControl = Me

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        __ctrl.ID = "hdn_FooterDosageDSCode"

        Return __ctrl

    End Function

    ''' <summary>
    ''' Builds hdn_FooterDoseQty, which starts empty.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control97() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()

        __ctrl.TemplateControl = Me

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        __ctrl.ID = "hdn_FooterDoseQty"

        Return __ctrl

    End Function

    ''' <summary>
    ''' Builds hdn_FooterDoseTime, which starts empty.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control98() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()

        __ctrl.TemplateControl = Me

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        __ctrl.ID = "hdn_FooterDoseTime"

        Return __ctrl

    End Function

    ''' <summary>
    ''' Builds the image button ImageButton2 with an alarm-clock icon.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control99() As System.Web.UI.WebControls.ImageButton

        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton
        __ctrl = New Global.System.Web.UI.WebControls.ImageButton()

        ' TemplateControl is set first so that the relative ImageUrl below is resolved against
        ' this page's directory when the button renders. From a page one folder deep,
        ' ../Img/alarm_clock.png then points at the Img folder beside it.
        __ctrl.TemplateControl = Me

        ' The page theme's skin for ImageButton is applied before any property is set. The
        ' explicit ImageUrl, CssClass and ToolTip below then override the skin, and calling this
        ' after them would let the skin overwrite those values.
        __ctrl.ApplyStyleSheetSkin(Me)

        __ctrl.ImageUrl = "../Img/alarm_clock.png"

        ' Absolute positioning takes the 15 by 12 pixel icon out of normal flow, and the -23px
        ' left margin pulls it left over the end of the preceding content. As a result the icon
        ' does not widen its container.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "width: 15px; padding-left: 1px;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                        height: 12px; margin-left: -23px; margin-top: -1px; position: absolute")

        ' A click posts back and raises Command with the name btnDosage. The event bubbles up
        ' through parent controls, so a containing list or grid can receive it and branch on this
        ' name. ToolTip renders as the title attribute, which browsers show on hover.
        __ctrl.CommandName = "btnDosage"

        __ctrl.CssClass = "NewButton"

        __ctrl.ID = "ImageButton2"

        __ctrl.ToolTip = "Frequency"

        Return __ctrl

    End Function

    ''' <summary>
    ''' Builds hdnfootPdcSlno, which starts empty.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control100() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()

        __ctrl.TemplateControl = Me

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        __ctrl.ID = "hdnfootPdcSlno"

        Return __ctrl

    End Function

    ''' <summary>
    ''' Builds txt_FooterRoute, an editable box with the Mandatory and clsDictList classes, tabindex
    ''' 7 and 87% width.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control101() As System.Web.UI.HtmlControls.HtmlInputText

        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText()

        __ctrl.TemplateControl = Me

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")

        __ctrl.ID = "txt_FooterRoute"

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory clsDictList")

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 87%; padding-left: 1px;")

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("tabindex", "7")

        Return __ctrl

    End Function

    ''' <summary>
    ''' Builds hdn_FooterRouteCode, which starts empty.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control102() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()

        __ctrl.TemplateControl = Me

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        __ctrl.ID = "hdn_FooterRouteCode"

        Return __ctrl

    End Function

    ''' <summary>
    ''' Builds txt_FooterTime, an editable Mandatory box with tabindex 8. It sets no MaxLength, so
    ''' the browser imposes no length limit on what is typed.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control103() As System.Web.UI.HtmlControls.HtmlInputText

        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText()

        __ctrl.TemplateControl = Me

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")

        __ctrl.ID = "txt_FooterTime"

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory ")

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 90%;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                    padding-left: 1px;")

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("tabindex", "8")

        Return __ctrl

    End Function

    ''' <summary>
    ''' Builds hdn_FooterRemarksCode, which starts empty.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control104() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()

        __ctrl.TemplateControl = Me

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        __ctrl.ID = "hdn_FooterRemarksCode"

        Return __ctrl

    End Function

    ''' <summary>
    ''' Builds txtArea_FooterRemarks. Despite its ID it is a single-line &lt;input type="text"&gt;,
    ''' so line breaks cannot be typed into it. It is last in the tab sequence at tabindex 9. Along
    ''' with txt_FooterStrength, it is one of the two footer text boxes without the Mandatory class.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control105() As System.Web.UI.HtmlControls.HtmlInputText

        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText()

        __ctrl.TemplateControl = Me

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")

        __ctrl.ID = "txtArea_FooterRemarks"

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "clsDictList")

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 94%; padding-left: 1px;")

        ' MaxLength 60 makes the browser refuse a sixty-first character. The cap applies only to
        ' typing in the browser, not to the value the server receives.
        __ctrl.MaxLength = 60

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("tabindex", "9")

        Return __ctrl

    End Function

End Class
End Namespace
