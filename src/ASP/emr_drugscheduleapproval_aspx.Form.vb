Option Strict On
Option Explicit On

Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class emr_drugscheduleapproval_aspx
    Inherits Global.EMR_DrugScheduleApproval

    ''' <summary>
    ''' Builds the reject-reason panel, hidden at first through display none, and stores it in
    ''' DivReject before adding children so page code can reach it. The heading label and the reason
    ''' text area are wrapped between two literal fragments that open and close an inner div.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDivReject() As HtmlGenericControl
        Dim divControl As New HtmlGenericControl("div")
        DivReject = divControl
        divControl.ID = "DivReject"
        DirectCast(divControl, IAttributeAccessor).SetAttribute("title", "Reject Reason")
        DirectCast(divControl, IAttributeAccessor).SetAttribute("style", "width: 20%; text-align: center;" & vbCrLf & "        padding-top: 3%; padding-bottom: 2%; font-size: 12px; font-weight: bold; display: none;")
        Dim rejectReason As HtmlTextArea
        ' Children added through IParserAccessor render in the order they are added, so the
        ' opening literal, the text area and the closing literal must keep this sequence for the
        ' inner div to enclose the text area.
        Dim parser As IParserAccessor = divControl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div>" & vbCrLf & "            <lable id=""lblrejecthead""></lable>" & vbCrLf & "            "))
        rejectReason = __BuildControltxtRejectReason()
        parser.AddParsedSubObject(rejectReason)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "    "))
        Return divControl
    End Function

    ''' <summary>
    ''' Creates the hidden input and assigns it to the hdnSelectedOpnKey field, so code-behind can
    ''' read or set its value across postbacks.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnSelectedOpnKey() As HtmlInputHidden
        Dim hiddenInput As New HtmlInputHidden()
        hdnSelectedOpnKey = hiddenInput
        DirectCast(hiddenInput, IAttributeAccessor).SetAttribute("type", "hidden")
        hiddenInput.ID = "hdnSelectedOpnKey"
        Return hiddenInput
    End Function

    ''' <summary>
    ''' Assembles the form in render order. Each child builder assigns its page field and returns
    ''' the control, which is appended between markup fragments. Resource-based literals copy larger
    ''' static markup from the page's string resource by offset and length. Moving any call moves
    ''' that control into a different part of the surrounding markup.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlform1() As HtmlForm
        Dim form As New HtmlForm()
        form1 = form
        form.ID = "form1"
        Dim scriptManager As ScriptManager
        Dim updatePanel As UpdatePanel
        Dim appendButton As HtmlInputButton
        Dim dosageTextArea As HtmlTextArea
        Dim freqTimeRepeater As Repeater
        Dim actionStateHidden As HtmlInputHidden
        Dim rejectDiv As HtmlGenericControl
        Dim selectedKeyHidden As HtmlInputHidden
        Dim parser As IParserAccessor = form
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        ' The ScriptManager is added ahead of the UpdatePanel, since an UpdatePanel needs a
        ' ScriptManager on the page to do partial updates.
        scriptManager = __BuildControlScriptManager1()
        parser.AddParsedSubObject(scriptManager)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10497, 290, True))
        updatePanel = __BuildControlupdPanel1()
        parser.AddParsedSubObject(updatePanel)
        ' This literal closes two divs whose opening tags come from earlier markup, so it must
        ' stay directly after the update panel.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </div>" & vbCrLf & "        </div>" & vbCrLf & "        <div class=""Clear"">" & vbCrLf & "        </div>" & vbCrLf & "        "))
        appendButton = __BuildControlbtnAppendInsulDropFreqData()
        parser.AddParsedSubObject(appendButton)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10787, 1369, True))
        dosageTextArea = __BuildControltxtinsulDropDosage()
        parser.AddParsedSubObject(dosageTextArea)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12156, 709, True))
        freqTimeRepeater = __BuildControlrptr_InsulineDropFreqTime()
        parser.AddParsedSubObject(freqTimeRepeater)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "            </div>" & vbCrLf & "        </div>" & vbCrLf & "        "))
        actionStateHidden = __BuildControlhdnActionState()
        parser.AddParsedSubObject(actionStateHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </div>" & vbCrLf & "    "))
        rejectDiv = __BuildControlDivReject()
        parser.AddParsedSubObject(rejectDiv)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div id=""divFooterTools"" class=""LGBorder LGShadow"" style=""position: fixed; bottom: -4px;" & vbCrLf & "        left: 0px; background-color: #f1f1f1; width: 100%; padding: 10px; text-align: right;"">" & vbCrLf & "        "))
        selectedKeyHidden = __BuildControlhdnSelectedOpnKey()
        parser.AddParsedSubObject(selectedKeyHidden)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12865, 586, True))
        Return form
    End Function

    ''' <summary>
    ''' Culture is initialized before any control is built. The form becomes the page's only parsed
    ''' child, and the render delegate replaces default child rendering with __Render__control1.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As emr_drugscheduleapproval_aspx)
        InitializeCulture()
        Dim form As HtmlForm = __BuildControlform1()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(form)
        __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control1))
    End Sub

    ''' <summary>
    ''' Writes the page around the form: resource markup, then the HTML-encoded Module request
    ''' value, then more resource markup, then the form, then the closing body and html tags.
    ''' </summary>
    Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        Me.WriteUTF8ResourceString(__w, 13451, 1436, True)
        __w.Write(Server.HtmlEncode(Request("Module")))
        Me.WriteUTF8ResourceString(__w, 14887, 22912, True)
        ' Controls(0) is the form, because __BuildControlTree adds it as the page's single child.
        parameterContainer.Controls(0).RenderControl(__w)
        __w.Write(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        ' The string resource pointer must be set before the tree is built, because the
        ' resource-based literals and the render method read from it.
        Me.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
        AddWrappedFileDependencies(__fileDependencies)
        ' Turns on request validation, so later reads of request collections such as
        ' Request("Module") are checked.
        Request.ValidateInput()
    End Sub

    ''' <summary>
    ''' Returns a fixed hash that the page framework uses to identify this page type, for example in
    ''' view state checks.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return -267696826
    End Function

    ''' <summary>
    ''' Only forwards to the base page handler.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
