' Builds and renders a web page that lists bound records in a repeater table, one row per item,
' with a date-range and doctor filter bar above it and Save, Print, Refresh and Close buttons
' below. The first constructor loads the shared text resource and file dependencies once;
' FrameworkInitialize then builds the control tree top-down through the __BuildControl methods.
' Each of those methods creates one control, stores it in the member of the same name and adds its
' children in document order. Long runs of static markup are read from the text resource by offset
' and length. Per-row values come from DataBinding handlers that read columns from each
' RepeaterItem's data item, and three async postback triggers let button clicks refresh the outer
' update panel without a full page reload.
Imports System.Web.HttpContext
Imports System.Web.HttpServerUtility
Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
''' <summary>
''' Page type the runtime creates for the markup file. It inherits its control members and request
''' handling from MRD_MissingChart and adds tree construction and rendering on top.
''' IRequiresSessionState gives each request read/write access to session state.
''' </summary>
<System.Runtime.CompilerServices.CompilerGlobalScope()> _
Public Class mrd_missingchart_aspx
    Inherits Global.MRD_MissingChart
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Shared by every instance in the application domain. It becomes True after the first
    ''' constructor has loaded the resource and the dependency list, so later instances reuse both
    ''' and skip that work.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' The page's static text block. Every offset/length pair passed to WriteUTF8ResourceString and
    ''' CreateResourceBasedLiteralControl indexes into it, so those numbers only make sense for this
    ''' exact resource.
    ''' </summary>
    Private Shared __stringResource As Object
    ''' <summary>
    ''' Wrapped paths of the markup file and its code file. FrameworkInitialize registers them on
    ''' every request so that a change to either file invalidates the page.
    ''' </summary>
    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        ' Identifies the page to the framework. It is the same path listed first among the
        ' dependencies below.
        Me.AppRelativeVirtualPath = "~/MRD/MissingChart.aspx"
        ' Only the first construction reads the resource and builds the dependency list; every
        ' later instance finds __initialized already True and goes straight to the timeout
        ' assignment.
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            ' New String(1) {} gives a two-element array, because 1 is the upper bound and not the
            ' length: slot 0 holds the markup file and slot 1 the code file.
            Dim dependencies As String() = New String(1) {}
            dependencies(0) = "~/MRD/MissingChart.aspx"
            dependencies(1) = "~/MRD/MissingChart.aspx.vb"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
        ' ScriptTimeout is measured in seconds, so 30000000 allows about 347 days of execution. It
        ' is set on every instance, not only inside the one-time block above.
        Me.Server.ScriptTimeout = 30000000
    End Sub

    ''' <summary>
    ''' Returning False turns off automatic wiring of Page_Load-style handlers by name, so page
    ''' events run only where a handler is attached explicitly.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control2() As HtmlTitle
        Dim ctrl As New HtmlTitle()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("Missing Chart"))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control3() As HtmlLink
        Dim ctrl As New HtmlLink()
        ctrl.Href = "../css/EMRStyle.css"
        CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control4() As HtmlLink
        Dim ctrl As New HtmlLink()
        ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
        CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control5() As HtmlLink
        Dim ctrl As New HtmlLink()
        ctrl.Href = "../css/EMRPatientRecord.css"
        CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control6() As HtmlLink
        Dim ctrl As New HtmlLink()
        ctrl.Href = "../CSS/jquery.datetimepicker.css"
        CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlHead1() As HtmlHead
        Dim ctrl As New HtmlHead("head")
        Head1 = ctrl
        ctrl.ID = "Head1"
        Dim title As HtmlTitle = __BuildControl__control2()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(title)
        Dim link1 As HtmlLink = __BuildControl__control3()
        parser.AddParsedSubObject(link1)
        Dim link2 As HtmlLink = __BuildControl__control4()
        parser.AddParsedSubObject(link2)
        Dim link3 As HtmlLink = __BuildControl__control5()
        parser.AddParsedSubObject(link3)
        Dim link4 As HtmlLink = __BuildControl__control6()
        parser.AddParsedSubObject(link4)
        ' Replaces the head's default child rendering with __RenderHead1. Without it the children
        ' would render back to back and the resource text and dates would never be written.
        ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__RenderHead1))
        Return ctrl
    End Function

    ''' <summary>
    ''' Writes the head by interleaving its child controls with slices of the text resource and the
    ''' current date. Offsets run on without gaps: 0+512=512, 512+14886=15398, 15398+1511=16909 and
    ''' 16909+20269=37178, where the repeater header slice begins. Changing any length means
    ''' shifting every offset after it.
    ''' </summary>
    Private Sub __RenderHead1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        parameterContainer.Controls(0).RenderControl(__w)
        parameterContainer.Controls(1).RenderControl(__w)
        parameterContainer.Controls(2).RenderControl(__w)
        parameterContainer.Controls(3).RenderControl(__w)
        ' Resource slice 0–512 lies between the third link and the datetimepicker stylesheet, so
        ' that stylesheet is emitted after this text.
        Me.WriteUTF8ResourceString(__w, 0, 512, True)
        parameterContainer.Controls(4).RenderControl(__w)
        Me.WriteUTF8ResourceString(__w, 512, 14886, True)
        ' InvariantCulture keeps "/" as the separator. Under a culture such as de-DE the "/" in
        ' the format would become ".", and the dd/MM/yyyy shape the inputs expect would be lost.
        __w.Write(DateTime.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture))
        ' Closes the script statement that the preceding resource text opened around the first
        ' date, then opens a statement that puts the same date into txtTo. The next Write supplies
        ' that date.
        __w.Write("');" & vbCrLf & "            $('#txtTo').val('")
        __w.Write(DateTime.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture))
        ' Second block following the same pattern: resource slice 15398–16909, then today's date
        ' twice, the second time again filling txtTo's value.
        Me.WriteUTF8ResourceString(__w, 15398, 1511, True)
        __w.Write(DateTime.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture))
        __w.Write("');" & vbCrLf & "                $('#txtTo').val('")
        __w.Write(DateTime.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture))
        ' Last head slice, running from 16909 to 37178. Whatever script or markup ends the head
        ' comes from this text.
        Me.WriteUTF8ResourceString(__w, 16909, 20269, True)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlScriptManager1() As ScriptManager
        Dim ctrl As New ScriptManager()
        ScriptManager1 = ctrl
        ctrl.ID = "ScriptManager1"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control7(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <div class=""divLoadStatus"" style=""top: 40px"">" & vbCrLf & "                                Working...Please Wait..." & vbCrLf & "                            </div>" & vbCrLf & "                        "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlupdateProgress1() As UpdateProgress
        Dim ctrl As New UpdateProgress()
        updateProgress1 = ctrl
        ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control7))
        ctrl.ID = "updateProgress1"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControllbldate() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        lbldate = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lbldate"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                From Date" & vbCrLf & "                                            "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtFrom() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtFrom = ctrl
        ctrl.TemplateControl = Me
        ctrl.Name = "txtFrom"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtFrom"
        ' A MaxLength of 10 matches the dd/mm/yyyy placeholder exactly: two digits, slash, two
        ' digits, slash, four digits.
        ctrl.MaxLength = 10
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "dd/mm/yyyy")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 3px; width: 68px;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlLabel1() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        Label1 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "Label1"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold; margin-left: 20px;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                To Date" & vbCrLf & "                                            "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtTo() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtTo = ctrl
        ctrl.TemplateControl = Me
        ctrl.Name = "txtTo"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtTo"
        ctrl.MaxLength = 10
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "dd/mm/yyyy")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 3px; width: 68px;margin-left: -16px")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControllblDocName() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("span")
        lblDocName = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "UserName")
        ctrl.ID = "lblDocName"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "cursor: pointer; font-size: 12px; border: 1px solid; padding-right: 48px;padding-top:6px;max-width: 82px;overflow:hidden;position:absolute;display:block;margin-top: -27px; margin-left: 460px;color:Black")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(" "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhdnDocSelAll() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnDocSelAll = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnDocSelAll"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhdnNurseSelAll() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnNurseSelAll = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnNurseSelAll"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhdnIpPageFirstTimeLoad() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnIpPageFirstTimeLoad = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnIpPageFirstTimeLoad"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControldivDocSel() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        divDocSel = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "divDocSel"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "LGShadow")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "left: 9px; border-left: 2px solid red;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                        "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhdnDocCode() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnDocCode = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnDocCode"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhdnDocCodeTemp() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnDocCodeTemp = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnDocCodeTemp"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhdnDocSelClicked() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnDocSelClicked = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "hdnDocSelClicked"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlbtnChangeDoctor() As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        btnChangeDoctor = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnChangeDoctor"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none")
        ctrl.Value = "Change Doctor"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlButton1() As Button
        Dim ctrl As New Button()
        Button1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Button1"
        CType(ctrl, IAttributeAccessor).SetAttribute("Class", "NewButton")
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-left: 45px; width: 80px; margin-bottom: 2px;")
        ctrl.Text = "Show"
        ' With UseSubmitBehavior False the button renders as type="button" and posts back through
        ' script instead of submitting the form natively.
        ctrl.UseSubmitBehavior = False
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControldivViewVisitDatesLab() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        divViewVisitDatesLab = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "divViewVisitDatesLab"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "LGShadow LGBorder")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none; overflow-y: scroll; float: left;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        parser.AddParsedSubObject(__BuildControlButton1())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlbtnShow() As Button
        Dim ctrl As New Button()
        btnShow = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnShow"
        CType(ctrl, IAttributeAccessor).SetAttribute("Class", "NewButton")
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-left: 9px; width: 100px; margin-bottom: 2px;height:30px")
        ' AccessKey renders as an accesskey attribute, which gives the Alt+H shortcut named in the
        ' button text.
        ctrl.AccessKey = "h"
        ctrl.Text = "Show[Alt+H]"
        ctrl.UseSubmitBehavior = False
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlDivINSLst() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        DivINSLst = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "DivINSLst"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "position: absolute; top: 40%; left: 20%; width: 50%; height: 25%; display: none;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control10(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(37178, 2014, True))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control12() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(3, 2)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                                        <tr class=""RwData"">" & vbCrLf & "                                                            <td class=""tblRwIndx"">" & vbCrLf & "                                                                ")
        ctrl.SetStaticString(1, vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td>" & vbCrLf & "                                                                " & vbCrLf & "                                                                ")
        ctrl.SetStaticString(2, vbCrLf & "                                                                ")
        ' This handler fires when the repeater binds its data. The control must stay directly in
        ' an item template, because the handler casts BindingContainer to RepeaterItem.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control12
        Return ctrl
    End Function

    ''' <summary>
    ''' Fills the row-number slot and the time slot of this row's opening literal from the
    ''' RepeaterItem that contains it.
    ''' </summary>
    Public Sub __DataBind__control12(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' ItemIndex starts at 0, so the first row shows 1 and the fifth shows 5.
        target.SetDataBoundString(0, Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture))
        ' A chd_out equal to the sentinel "01/01/8000 23:59:59" is shown as blank. Any other value
        ' is formatted as day/month/year with a 12-hour clock, so 14:05:09 becomes 02:05:09 PM.
        ' IIf evaluates both branches, so Format runs on every row, sentinel or not. The
        ' comparison is late-bound and depends on the column's runtime type.
        target.SetDataBoundString(1, Convert.ToString(IIf(container.DataItem("chd_out") = "01/01/8000 23:59:59", "", Format(container.DataItem("chd_out"), "dd/MM/yyyy hh:mm:ss tt")), CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control13() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        ctrl.ID = "hidChdOut"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control13
        Return ctrl
    End Function

    Public Sub __DataBinding__control13(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Puts the same formatted or blank value as the visible cell into the hidden field, so
        ' script can read it without parsing the table text.
        target.Value = Convert.ToString(IIf(container.DataItem("chd_out") = "01/01/8000 23:59:59", "", Format(container.DataItem("chd_out"), "dd/MM/yyyy hh:mm:ss tt")), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control14() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                                                " & vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td>" & vbCrLf & "                                                                <div>" & vbCrLf & "                                                                    ")
        ctrl.SetStaticString(1, vbCrLf & "                                                                    ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control14
        Return ctrl
    End Function

    Public Sub __DataBind__control14(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' The visible text comes from the "typ" column, while the hidden hidtype field beside it
        ' takes "chc_type". The two can differ.
        target.SetDataBoundString(0, Convert.ToString(container.DataItem("typ"), CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control15() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        ctrl.ID = "hidtype"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control15
        Return ctrl
    End Function

    Public Sub __DataBinding__control15(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Stores chc_type as text formatted in the current culture, for script or the server to
        ' read from the posted form.
        target.Value = Convert.ToString(container.DataItem("chc_type"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control16() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        ctrl.ID = "hidvscslno"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control16
        Return ctrl
    End Function

    Public Sub __DataBinding__control16(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Per-row VSCSLNO value kept in a hidden input. It has no visible counterpart in the row.
        target.Value = Convert.ToString(container.DataItem("VSCSLNO"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control17() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        ctrl.ID = "hiddocode"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control17
        Return ctrl
    End Function

    Public Sub __DataBinding__control17(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Per-row doctor code. Its naming-container prefix keeps it distinct from the page-level
        ' hiddocode input built near the end of the form.
        target.Value = Convert.ToString(container.DataItem("DCTR_CODE"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control18() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                                                </div>" & vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td>" & vbCrLf & "                                                                <div>" & vbCrLf & "                                                                    ")
        ctrl.SetStaticString(1, vbCrLf & "                                                                    ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control18
        Return ctrl
    End Function

    Public Sub __DataBind__control18(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Writes pt_no unencoded as visible text. The hidden hidptno that follows carries the same
        ' column.
        target.SetDataBoundString(0, Convert.ToString(container.DataItem("pt_no"), CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control19() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        ctrl.ID = "hidptno"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control19
        Return ctrl
    End Function

    Public Sub __DataBinding__control19(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("pt_no"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control20() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(5, 4)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                                                </div>" & vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td class=""GridMaxLength"" title='")
        ctrl.SetStaticString(1, " ")
        ctrl.SetStaticString(2, "'>" & vbCrLf & "                                                                <div style=""white-space: nowrap;text-overflow: ellipsis; max-width: 200px; overflow: hidden; display: inline-block;"">" & vbCrLf & "                                                                   ")
        ctrl.SetStaticString(3, vbCrLf & "                                                                    ")
        ctrl.SetStaticString(4, vbCrLf & "                                                                    ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control20
        Return ctrl
    End Function

    Public Sub __DataBind__control20(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Removes every period from the salutation and appends exactly one, so "Dr" and "D.r."
        ' both become "Dr.", and an empty salutation yields a lone ".". Each slot is HTML-encoded
        ' before insertion.
        target.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("Salutation").ToString().Replace(".", "") & ".", CultureInfo.CurrentCulture)))
        ' Patient name for the title attribute. Slots 2 and 3 repeat slots 0 and 1 for the visible
        ' div.
        target.SetDataBoundString(1, System.Web.HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("ptc_ptname"), CultureInfo.CurrentCulture)))
        target.SetDataBoundString(2, System.Web.HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("Salutation").ToString().Replace(".", "") & ".", CultureInfo.CurrentCulture)))
        target.SetDataBoundString(3, System.Web.HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("ptc_ptname"), CultureInfo.CurrentCulture)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control21() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        ctrl.ID = "hidptname"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control21
        Return ctrl
    End Function

    Public Sub __DataBinding__control21(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("ptc_ptname"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control22() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(3, 2)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                                                </div>" & vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""text-align: left;"" class=""GridMaxLength"">" & vbCrLf & "                                                                <div>" & vbCrLf & "                                                                       ")
        ctrl.SetStaticString(1, vbCrLf & "                                                                    ")
        ctrl.SetStaticString(2, vbCrLf & "                                                                   " & vbCrLf & "                                                                " & vbCrLf & "                                                                    " & vbCrLf & "                                                                </div>" & vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""text-align: left;"" class=""GridMaxLength"">" & vbCrLf & "                                                                ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control22
        Return ctrl
    End Function

    Public Sub __DataBind__control22(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' The suffix is added before encoding, so a doctor name X renders as "X ," and is followed
        ' by the description.
        target.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("dctr_name") & " ,", CultureInfo.CurrentCulture)))
        target.SetDataBoundString(1, System.Web.HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("descr"), CultureInfo.CurrentCulture)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control23() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtReasonList"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "input_allocate4 clsDictList Mandatory")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
        ctrl.MaxLength = 250
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control23
        Return ctrl
    End Function

    Public Sub __DataBinding__control23(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputText = CType(sender, HtmlInputText)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("RSC_DESC"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control24() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidReasonLIst"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "ReasonLIst")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control24
        Return ctrl
    End Function

    Public Sub __DataBinding__control24(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("RS_CODE"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control25() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidRSCODE"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control25
        Return ctrl
    End Function

    Public Sub __DataBinding__control25(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("RS_CODE"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control11(ByVal __ctrl As Control)
        Dim rowStart As DataBoundLiteralControl = __BuildControl__control12()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(rowStart)
        Dim chdOutHidden As HtmlInputHidden = __BuildControl__control13()
        parser.AddParsedSubObject(chdOutHidden)
        Dim typeLiteral As DataBoundLiteralControl = __BuildControl__control14()
        parser.AddParsedSubObject(typeLiteral)
        Dim typeHidden As HtmlInputHidden = __BuildControl__control15()
        parser.AddParsedSubObject(typeHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    "))
        Dim visitSerialHidden As HtmlInputHidden = __BuildControl__control16()
        parser.AddParsedSubObject(visitSerialHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    "))
        Dim doctorCodeHidden As HtmlInputHidden = __BuildControl__control17()
        parser.AddParsedSubObject(doctorCodeHidden)
        Dim patientNoLiteral As DataBoundLiteralControl = __BuildControl__control18()
        parser.AddParsedSubObject(patientNoLiteral)
        Dim patientNoHidden As HtmlInputHidden = __BuildControl__control19()
        parser.AddParsedSubObject(patientNoHidden)
        Dim patientNameLiteral As DataBoundLiteralControl = __BuildControl__control20()
        parser.AddParsedSubObject(patientNameLiteral)
        Dim patientNameHidden As HtmlInputHidden = __BuildControl__control21()
        parser.AddParsedSubObject(patientNameHidden)
        Dim doctorLiteral As DataBoundLiteralControl = __BuildControl__control22()
        parser.AddParsedSubObject(doctorLiteral)
        Dim reasonText As HtmlInputText = __BuildControl__control23()
        parser.AddParsedSubObject(reasonText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        Dim reasonListHidden As HtmlInputHidden = __BuildControl__control24()
        parser.AddParsedSubObject(reasonListHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                 "))
        Dim reasonCodeHidden As HtmlInputHidden = __BuildControl__control25()
        parser.AddParsedSubObject(reasonCodeHidden)
        ' Closes the reason cell and the row. The rows sit inside the tbody opened by the header
        ' and closed by the footer.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & vbCrLf & "                                                        </tr>" & vbCrLf & "                                                    "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control26(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        </tbody> </table>" & vbCrLf & "                                                    "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlRptrchartlist() As Repeater
        Dim ctrl As New Repeater()
        Rptrchartlist = ctrl
        ctrl.TemplateControl = Me
        ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control10))
        ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control11))
        ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control26))
        ctrl.ID = "Rptrchartlist"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control9(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        parser.AddParsedSubObject(__BuildControlRptrchartlist())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </div>" & vbCrLf & "                                            "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlUpdatePanel1() As UpdatePanel
        Dim ctrl As New UpdatePanel()
        UpdatePanel1 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control9))
        ctrl.ID = "UpdatePanel1"
        ' The framework's UpdatePanel takes the style through IAttributeAccessor; Mono's lacks that
        ' interface, and a cast to it aborts the process, so there the style is left off.
        TryCast(CObj(ctrl), IAttributeAccessor)?.SetAttribute("style", "height:100%")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control8(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(39192, 1486, True))
        parser.AddParsedSubObject(__BuildControllbldate())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        parser.AddParsedSubObject(__BuildControltxtFrom())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        parser.AddParsedSubObject(__BuildControlLabel1())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            &nbsp;&nbsp;&nbsp;&nbsp;" & vbCrLf & "                                        "))
        parser.AddParsedSubObject(__BuildControltxtTo())
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(40678, 2090, True))
        parser.AddParsedSubObject(__BuildControllblDocName())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        parser.AddParsedSubObject(__BuildControlhdnDocSelAll())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        parser.AddParsedSubObject(__BuildControlhdnNurseSelAll())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        parser.AddParsedSubObject(__BuildControlhdnIpPageFirstTimeLoad())
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(42768, 299, True))
        parser.AddParsedSubObject(__BuildControldivDocSel())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        parser.AddParsedSubObject(__BuildControlhdnDocCode())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        parser.AddParsedSubObject(__BuildControlhdnDocCodeTemp())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        parser.AddParsedSubObject(__BuildControlhdnDocSelClicked())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        parser.AddParsedSubObject(__BuildControlbtnChangeDoctor())
        ' btnVisitList is plain markup, so the server cannot reach it by ID; only Button1 inside
        ' it is a server control.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        <div id=""btnVisitList"" style=""float: left; cursor: pointer; margin-left: 300px;"">" & vbCrLf & "                                            "))
        parser.AddParsedSubObject(__BuildControldivViewVisitDatesLab())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </div>" & vbCrLf & "                                     " & vbCrLf & "                                        "))
        parser.AddParsedSubObject(__BuildControlbtnShow())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                       </div>" & vbCrLf & "                                       " & vbCrLf & "                                    "))
        parser.AddParsedSubObject(__BuildControlDivINSLst())
        ' DivRepeater is a plain div at 91% height holding the inner update panel. Its overflow is
        ' hidden, so scrolling must come from the content inside it.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </div>" & vbCrLf & "                                <div   id=""DivRepeater"" class=""LGBorder"" style=""box-sizing: border-box;overflow: hidden;width: 100%;height:91%;margin-top:2px"">" & vbCrLf & "                                        "))
        parser.AddParsedSubObject(__BuildControlUpdatePanel1())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </div>" & vbCrLf & "                            </div>" & vbCrLf & "                        </div>" & vbCrLf & "                    </div>" & vbCrLf & "                </div>" & vbCrLf & "                </div>" & vbCrLf & "            "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control28() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "btnShow"
        trigger.EventName = "Click"
        Return trigger
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control29() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "btnRefresh"
        ' ServerClick is the event name on HtmlInputButton, where a server Button uses Click. It
        ' must match the control's type.
        trigger.EventName = "ServerClick"
        Return trigger
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control30() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "btnSave"
        trigger.EventName = "ServerClick"
        Return trigger
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control27(ByVal __ctrl As UpdatePanelTriggerCollection)
        Dim showTrigger As AsyncPostBackTrigger = __BuildControl__control28()
        __ctrl.Add(showTrigger)
        Dim refreshTrigger As AsyncPostBackTrigger = __BuildControl__control29()
        __ctrl.Add(refreshTrigger)
        Dim saveTrigger As AsyncPostBackTrigger = __BuildControl__control30()
        __ctrl.Add(saveTrigger)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlUpdatepanel_Master1() As UpdatePanel
        Dim ctrl As New UpdatePanel()
        Updatepanel_Master1 = ctrl
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control8))
        ctrl.ID = "Updatepanel_Master1"
        ' Triggers are added after the content template is assigned. btnSave and btnRefresh are
        ' built later in the form, which is possible only because the IDs are resolved at run
        ' time.
        __BuildControl__control27(ctrl.Triggers)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControldivPrint() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("iframe")
        divPrint = ctrl
        ctrl.ID = "divPrint"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "border-style: none; border-color: inherit; border-width: 0px; width: 99.8%; height: 100%; z-index: 20px; position: absolute; left: 2px; right: 10px; display: none")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlbtnSave() As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        btnSave = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnSave"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:100px;height:30px;")
        CType(ctrl, IAttributeAccessor).SetAttribute("accesskey", "S")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        ctrl.Value = "Save[Alt+S]"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlbtnPrint() As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        btnPrint = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnPrint"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:100px;height:30px;")
        CType(ctrl, IAttributeAccessor).SetAttribute("accesskey", "P")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        ctrl.Value = "Print[Alt+P]"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlbtnRefresh() As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        btnRefresh = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:100px;height:30px;")
        ctrl.ID = "btnRefresh"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        ctrl.Value = "Refresh"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlbtnwindowClose() As Button
        Dim ctrl As New Button()
        btnwindowClose = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnwindowClose"
        ctrl.Width = New Unit(100.0R, UnitType.Pixel)
        ctrl.Height = New Unit(30.0R, UnitType.Pixel)
        ctrl.AccessKey = "O"
        ctrl.CssClass = "NewButton"
        ctrl.Text = "Close[Alt+O]"
        ctrl.UseSubmitBehavior = False
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhidsel() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidsel = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidsel"
        ctrl.Value = ""
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhiddocode() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hiddocode = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hiddocode"
        ctrl.Value = ""
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhiddoccode() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hiddoccode = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hiddoccode"
        ctrl.Value = ""
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlform1() As HtmlForm
        Dim ctrl As New HtmlForm()
        form1 = ctrl
        ctrl.ID = "form1"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "           "))
        parser.AddParsedSubObject(__BuildControlScriptManager1())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        parser.AddParsedSubObject(__BuildControlupdateProgress1())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div id=""divErrorMessage"" style="""">" & vbCrLf & "        </div>" & vbCrLf & "        "))
        parser.AddParsedSubObject(__BuildControlUpdatepanel_Master1())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div>" & vbCrLf & "            "))
        parser.AddParsedSubObject(__BuildControldivPrint())
        ' Final resource slice, 43067 to 43345, which opens the button table that the following
        ' literals fill cell by cell.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(43067, 278, True))
        parser.AddParsedSubObject(__BuildControlbtnSave())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "         </td>" & vbCrLf & "         <td>" & vbCrLf & "            "))
        parser.AddParsedSubObject(__BuildControlbtnPrint())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </td>" & vbCrLf & "            <td>" & vbCrLf & "            "))
        parser.AddParsedSubObject(__BuildControlbtnRefresh())
        ' btDPrint is plain hidden markup, not a server control, so only script can use it.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </td>" & vbCrLf & "            <td>" & vbCrLf & "            <input type=""button"" id=""btDPrint"" class=""NewButton"" value=""Dup.Print"" style=""display: none;"" />" & vbCrLf & "            </td>" & vbCrLf & "            <td>" & vbCrLf & "            "))
        parser.AddParsedSubObject(__BuildControlbtnwindowClose())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "            " & vbCrLf & "        " & vbCrLf & "        </tr>" & vbCrLf & "        </table>" & vbCrLf & "           "))
        parser.AddParsedSubObject(__BuildControlhidsel())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        parser.AddParsedSubObject(__BuildControlhiddocode())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        parser.AddParsedSubObject(__BuildControlhiddoccode())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & vbCrLf & "    "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControlTree(ByVal __ctrl As mrd_missingchart_aspx)
        Me.InitializeCulture()
        Dim parser As IParserAccessor = __ctrl
        ' Doctype and html opening are fixed literals. Head1 and the body follow as siblings on
        ' the page itself.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
        parser.AddParsedSubObject(__BuildControlHead1())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body style=""overflow: hidden;"">" & vbCrLf & "    "))
        parser.AddParsedSubObject(__BuildControlform1())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        ' Turns on request validation for the form, query string and cookies. Input the framework
        ' flags as dangerous raises an exception when the collection is read.
        Me.Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Overrides Function GetTypeHashCode() As Integer
        Return -737302946
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
