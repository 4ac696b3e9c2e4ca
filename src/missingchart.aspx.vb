Imports System.Web
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.SqlClient
Imports System.Reflection
Imports System.ComponentModel
Imports System.Drawing
Imports System.IO
Imports System
Imports System.Data
Imports System.Globalization
Imports Cylaza.Sysatro.CAS.Domain
Imports Cylaza.Sysatro.CAS.Core

Partial Public Class MRD_MissingChart
    Inherits Page

    ''' <summary>
    ''' Serves a page that lists charts for a date range and selected doctors, lets the user enter a
    ''' reason on each row and saves those rows. It also builds the doctor pickers as HTML strings.
    ''' Page_Load fills the dates, the chart repeater and both doctor lists on the first request;
    ''' the Show, Save and Change Doctor postbacks rebuild only the parts they touch. Selection
    ''' state passes between browser and server in hidden fields: hidsel picks the list mode,
    ''' hiddoccode filters the chart query, and hdnDocCodeTemp holds the comma-separated doctor
    ''' codes that FillHospitalInfo marks as active. Client behaviour runs through scripts
    ''' registered by RunScript or GenFunction.RunScript.
    ''' </summary>
    Private _genFun As New GenFunction

    ''' <summary>
    ''' Rebuilds the chart repeater from the From/To fields and the mode in hidsel, then enables
    ''' Save and Print only when rows come back. Both dates are read day first as dd/MM/yyyy,
    ''' matching the invariant-culture format used to write them.
    ''' </summary>
    Private Sub Fill_Rptrchartlist()
        Dim mrbll As New MRDBLL
        Dim gd As New DataTable
        Dim tday As Date
        Dim dateString As String = ""
        Dim genFun As New GenFunction
        Dim eto As DateTime
        Try
            ' Both buttons start disabled on the server, so an empty, invalid or failing load
            ' leaves them off; they are enabled again only for a non-empty result.
            btnSave.Disabled = True
            btnPrint.Disabled = True

            ' Only an empty From triggers the default, and it resets To as well, so both become
            ' today and the query covers a single day.
            If (txtFrom.Value.Trim = "") Then
                txtFrom.Value = DateTime.Now.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                txtTo.Value = DateTime.Now.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            End If

            _genFun.ConvertToDate(txtFrom.Value, tday, "dd/MM/yyyy")
            _genFun.ConvertToDate(txtTo.Value, eto, "dd/MM/yyyy")
            ' Equal dates pass, so a same-day range is valid; a From later than To goes to the
            ' Else branch, which binds the empty table so old rows disappear.
            If (tday <= eto) Then
                ' hidsel maps to the flag passed to the query: "1" sends Y, "2" sends B, and
                ' anything else, including empty, sends N. Each branch also adds lblchkd to its
                ' matching label so the client shows the active mode.
                If (hidsel.Value = "1") Then
                    gd = mrbll.GetMissingChartSeldocList(tday, eto, hiddoccode.Value, "Y", "", "")
                    genFun.RunScript(Me, "$('#lblselcdoc').addClass('lblchkd');", False)
                ElseIf (hidsel.Value = "2") Then
                    gd = mrbll.GetMissingChartSeldocList(tday, eto, hiddoccode.Value, "B", "", "")
                    genFun.RunScript(Me, "$('#Label2').addClass('lblchkd');", False)
                Else
                    gd = mrbll.GetMissingChartSeldocList(tday, eto, hiddoccode.Value, "N", "", "")
                    genFun.RunScript(Me, "$('#lblop').addClass('lblchkd');", False)
                End If

                ' Both branches bind, so an empty result clears the repeater. The client script
                ' repeats the button state in the browser copy of the buttons.
                If (gd.Rows.Count > 0) Then
                    Rptrchartlist.DataSource = gd
                    Rptrchartlist.DataBind()
                    btnSave.Disabled = False
                    btnPrint.Disabled = False
                    RunScript("$('#btnSave,#btnPrint').removeAttr('disabled');", True)
                Else
                    Rptrchartlist.DataSource = gd
                    Rptrchartlist.DataBind()
                    RunScript("$('#btnSave,#btnPrint').attr('disabled','disabled');", True)
                End If

                ' These calls pass True, so the scripts run after document ready; the doctor panel
                ' is hidden through GenFunction instead.
                RunScript("scrolltbl();", True)
                RunScript("loadDate();", True)
                genFun.RunScript(Me, "$('#divDocSel').hide();", False)
            Else
                Rptrchartlist.DataSource = gd
                Rptrchartlist.DataBind()
                RunScript("ShowError('Error','To date must be greater than From date.');", False)
                RunScript("scrolltbl();", True)
                RunScript("loadDate();", True)
                genFun.RunScript(Me, "$('#divDocSel').hide();", False)
            End If

        Catch ex As Exception
            ' The error is logged with the method name and request URL and shown as a generic
            ' message; the buttons stay disabled from the start of the method.
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to Load chart list.');")
        End Try
    End Sub

    ''' <summary>
    ''' Only the first request sets today's dates and builds the chart list and both doctor lists;
    ''' postbacks rely on view state and their own handlers. hdnIpPageFirstTimeLoad is set False
    ''' before FillHospitalInfo runs, so the first selector does not take the mark-all branch.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            txtFrom.Value = DateTime.Now.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            txtTo.Value = DateTime.Now.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            Fill_Rptrchartlist()
            LoadPreviousVisits()
            hdnIpPageFirstTimeLoad.Value = False
            hdnDocSelClicked.Value = ""
            hdnDocSelAll.Value = False
            FillHospitalInfo()
        End If

        ' Runs on every request, postbacks included, so the table scrolling and date pickers are
        ' set up again after each round trip.
        _genFun.RunScript(Me, "scrolltbl();", False)
        _genFun.RunScript(Me, "loadDate();", False)

    End Sub

    ''' <summary>
    ''' Wraps the script in a jQuery document-ready handler when asked, and registers it under a key
    ''' built from the current second plus Rnd output. A fresh key for each call matters because
    ''' ScriptManager emits only one block per type and key, so a repeated key in one request would
    ''' drop the later script.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
        If (addScriptTag) Then
            Script = "$(document).ready(function() {   " & Script & "});"
        End If
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), Date.Now.ToString("yyyyMMddHHmmss") & CStr(Rnd(1500)), Script, True)
    End Sub

    Protected Sub btnShow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnShow.Click
        Fill_Rptrchartlist()
    End Sub

    ''' <summary>
    ''' Builds a plain table of every doctor returned by GetDoctor with an empty argument and writes
    ''' it into divViewVisitDatesLab. Each row carries the doctor code in the data-Docode attribute
    ''' of a hidden cell, next to a checkbox, for the client script to read.
    ''' </summary>
    Private Sub LoadPreviousVisits()
        Dim mrbll As New MRDBLL
        Dim chklist As Integer
        Dim clsDb As New ClassDbFunctions
        Dim gd As New DataTable
        Dim details As String = ""
        Dim genfun As GenFunction

        Try
            gd = mrbll.GetDoctor("")
            details = "<table id='PDCTable' style='width:100%; border:none;' cellpadding='5'>"
            For chklist = 0 To gd.Rows.Count - 1 Step 1
                details &= "<tr>"
                ' A DBNull name becomes empty. StrConv ProperCase turns SMITH JOHN into Smith
                ' John, and the result is HTML-encoded before it is inserted.
                details &= "<td> " & HttpUtility.HtmlEncode(StrConv(IIf(IsDBNull(gd.Rows(chklist).Item("DOC_NAME")) = True, "", gd.Rows(chklist).Item("DOC_NAME")), VbStrConv.ProperCase)) & "</td>"
                details = details & "<td data-Docode=" & IIf(IsDBNull(gd.Rows(chklist).Item("DO_CODE")) = False, gd.Rows(chklist).Item("DO_CODE"), "") & " style='display:none;'><input type='checkbox' id='chk' /></td>"
                details &= "</tr>"
            Next
            details &= "</table>"
            details &= "</br>"
            details &= "<input type='button' runat='server' id='btnOK' value='OK' class='NewButton' style='margin-left:100px;' />"
            divViewVisitDatesLab.InnerHtml = details
        Catch ex As Exception
            genfun = New GenFunction
            genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to Load doctor list.');")
        End Try
    End Sub

    ''' <summary>
    ''' Builds the doctor multi-select panel and its heading from hdnDocCodeTemp. One code shows
    ''' that doctor's salutation and name; two or more show Selected Doctor's and set hdnDocSelAll
    ''' so that Select All renders checked. An error is only logged, and no message reaches the
    ''' user.
    ''' </summary>
    Private Sub FillHospitalInfo()
        Dim genFun As New GenFunction
        Dim doctorBLL As New DoctorBLL
        Dim doctordto As New DoctorDto
        Dim chklist As Integer = 0
        Dim mhbll As New MultiHospitalBLL
        Dim sbll As New SpecialityBLL
        Dim sdto As New SpecialityDto()
        Dim criteria As New Criteria()
        Dim mb As New MRDBLL
        Dim obj As New DataTable()
        Dim act As String
        Dim chk As String
        Dim objArray As String()
        Dim k As DataRow
        Dim docodelen As String()
        Dim docodeCount As Integer
        Dim DrContainer As String
        Dim DrSelContainer As String
        Try
            DrContainer = hdnDocCodeTemp.Value
            If Len(DrContainer) > 0 Then
                criteria.Clear()
                criteria.Add("DoCode", "like", DrContainer, "")
            Else
                lblDocName.InnerText = "Select Doctors"
                hdnDocSelAll.Value = False
            End If
            DrSelContainer = ""
            act = ""
            chk = ""
            obj = mb.GetDoctor("")
            If hdnDocCodeTemp.Value <> "" Then
                ' The split does not trim. A1,B2 gives two entries and the plural heading; A1
                ' alone gives one entry, and that doctor's record is looked up for the label.
                objArray = hdnDocCodeTemp.Value.Split(",")
                If objArray.Length > 1 Then
                    lblDocName.InnerText = "Selected Doctor's"
                    hdnDocSelAll.Value = True
                    criteria.Clear()
                    criteria.Add("DoCode", "=", Session("DoCode"), "")
                    lblDocName.Attributes.Add("title", lblDocName.InnerText)
                Else
                    criteria.Clear()
                    criteria.Add("DoCode", "=", hdnDocCodeTemp.Value, "")
                    ' ElementAtOrDefault returns Nothing when no doctor matches, and the label
                    ' then keeps its earlier text.
                    doctordto = doctorBLL.Retrieve(criteria).ElementAtOrDefault(0)
                    If doctordto IsNot Nothing Then
                        lblDocName.InnerText = doctordto.Salutation & " " & StrConv(doctordto.DocName, VbStrConv.ProperCase)
                        lblDocName.Attributes.Add("title", doctordto.Salutation & " " & StrConv(doctordto.DocName, VbStrConv.ProperCase))
                    End If
                End If
            End If
            ' The picker is built only when more than one doctor exists; with one or none the
            ' panel is emptied.
            If obj.Rows.Count > 1 Then
                'DRSELECTION
                DrSelContainer = "<div style='background-color: rgb(100, 93, 93); width: 100%;'><span id='SpanDoc' class='DocSelTitle' style='margin-top: 0px;margin-left: 0px;cursor:pointer; '>Select Doctors<img id='btnDocChkDrAll' class='NewButton' style='width: 10px;height: 10px;float: right;margin-top: 1px;margin-right: 10%;display:none'  title='Select All' src='../img/Confirm.png'/>"
                ' hdnDocSelAll holds True or False as text, which VB converts for this comparison,
                ' so the stored value has to stay a Boolean string.
                If hdnDocSelAll.Value = True Then
                    DrSelContainer += "<input type='checkbox' id='ChkDrAll' title='Select All' style='float: right;margin-right: 19px;top: 3px;' checked='ckecked'/><label for='ChkDrAll' style='float:right;cursor:pointer;'>Select All</label>"
                Else
                    DrSelContainer += "<input type='checkbox' id='ChkDrAll' title='Select All' style='float: right;margin-right: 19px;top: 3px;' /><label for='ChkDrAll' style='float:right;cursor:pointer;'>Select All</label>"
                End If

                DrSelContainer += "</span> <img id='imgDocClose' src='../Img/whiteclose.png' title='Close' class='BoxClose'></div><ul>"
                'DRSELECTION ENds here
                For Each k In obj.Select("", "DOC_NAME")
                    docodelen = hdnDocCodeTemp.Value.Split(",")
                    If hdnDocCodeTemp.Value <> "" Then
                        act = ""
                        chk = ""
                        For docodeCount = 0 To docodelen.Length - 1
                            If k("DO_CODE") = docodelen(docodeCount) Then
                                act = " class='Active' "
                                chk = " checked='checked' "
                            End If
                        Next
                    Else
                        'chec if page load first time, if yest load selection,
                        If hdnIpPageFirstTimeLoad.Value = True Then
                            act = " class='Active' "
                            chk = " checked='checked' "
                        Else
                            act = ""
                            chk = ""
                        End If
                    End If
                    ' Only the first item gets the extra top margin, which chklist tracks.
                    If chklist = 0 Then
                        'DRSELECTION
                        DrSelContainer = DrSelContainer & "<li data-docode=" & k("DO_CODE") & " data-docname='" & HttpUtility.HtmlEncode(StrConv(Trim(k("DOC_NAME")), VbStrConv.ProperCase)) & "'><a href='#' " & act & "style='margin-top:11px' >" & HttpUtility.HtmlEncode(StrConv(Trim(k("DOC_NAME")), VbStrConv.ProperCase)) & "<input type='checkbox' " & chk & " " & act & " style='float: right;margin-right: 19px;top: 3px;border-style: none;display:none;'/></a></li>"
                        'DRSELECTION ENds here
                    Else
                        'DRSELETION 
                        DrSelContainer = DrSelContainer & "<li data-docode=" & k("DO_CODE") & " data-docname='" & HttpUtility.HtmlEncode(StrConv(Trim(k("DOC_NAME")), VbStrConv.ProperCase)) & "'><a href='#' " & act & " >" & HttpUtility.HtmlEncode(StrConv(Trim(k("DOC_NAME")), VbStrConv.ProperCase)) & "<input type='checkbox' " & chk & " " & act & " style='float: right;margin-right: 19px;top: 3px;border-style: none;display:none'/></a></li>"
                    End If
                    chklist = chklist + 1
                Next
                ' The first-load flag is cleared after one pass, so later rebuilds with no posted
                ' codes start with nothing selected.
                If hdnIpPageFirstTimeLoad.Value = True Then
                    hdnIpPageFirstTimeLoad.Value = False
                End If
                'DOCTOR SELECTION
                DrSelContainer += "</ul>"
                DrSelContainer += "<input type='button' class='NewButton' id='btnDrOk' value='Ok' runat='server' style='width: 55px;margin-left: 101px;margin-top: 2px;display:none'/>"
                DrSelContainer += "<input type='button' class='NewButton' id='btnDrClose' value='Cancel' runat='server' style='width: 55px;margin-left: 4px;display:none' />"
                divDocSel.InnerHtml = DrSelContainer
                ' hdnDocSelClicked carries the panel's inline style from the client, so its
                ' position and visibility survive the postback. The value is used once and
                ' cleared; otherwise the panel gets the default hidden style.
                If Not String.IsNullOrEmpty(hdnDocSelClicked.Value) Then
                    divDocSel.Attributes.Add("style", hdnDocSelClicked.Value)
                    hdnDocSelClicked.Value = ""
                Else
                    divDocSel.Attributes.Add("style", "left: 142px;border-left-width: 2px;border-left-style: solid;border-left-color: red;top: 88px;display: none;")
                End If
            Else
                divDocSel.InnerHtml = ""
            End If
            ' Runs whether or not the picker was built, so the client can sync the Select All
            ' state.
            genFun.RunScript(Me, "SelectBoxCheckForIfAllIpDocSelected();", False)

        Catch ex As Exception
            genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub

    Protected Sub btnSave_ServerClick(sender As Object, e As EventArgs) Handles btnSave.ServerClick
        Save()
    End Sub

    ''' <summary>
    ''' Collects each repeater data row that has a value in hidRSCODE or hidReasonLIst, builds a
    ''' MRDMissingChartDto from its hidden fields and saves the batch in one call. The item type
    ''' check skips header and footer items. On success the list is reloaded from the stored data.
    ''' </summary>
    Private Sub Save()

        Dim gnnew As New GenFunction
        Dim list As New List(Of MRDMissingChartDto)
        Dim mrbll As New MRDBLL
        Dim dt As New Date
        Dim sn As String = "0"
        Dim chkd As HtmlControls.HtmlInputCheckBox
        Dim Container As Object
        Dim hidRSCODE As String
        Dim hidReasonLIst As String
        For Each Container In Rptrchartlist.Items
            chkd = CType(Container.FindControl("chkSelectDoc"), HtmlControls.HtmlInputCheckBox)
            If (Container.ItemType = ListItemType.AlternatingItem Or Container.ItemType = ListItemType.Item) Then
                hidRSCODE = CType(Container.FindControl("hidRSCODE"), HtmlControls.HtmlInputHidden).Value
                hidReasonLIst = CType(Container.FindControl("hidReasonLIst"), HtmlControls.HtmlInputHidden).Value
                If Not (hidRSCODE = "") Or Not (hidReasonLIst = "") Then
                    Dim MRDMissingChartDto As New MRDMissingChartDto()
                    MRDMissingChartDto.PTNO = CType(Container.FindControl("hidptno"), HtmlControls.HtmlInputHidden).Value
                    MRDMissingChartDto.DOCODE = CType(Container.FindControl("hiddocode"), HtmlControls.HtmlInputHidden).Value
                    MRDMissingChartDto.CHCTYPE = CType(Container.FindControl("hidtype"), HtmlControls.HtmlInputHidden).Value
                    ' hidChdOut is parsed with a 12-hour clock and an AM/PM marker, unlike the
                    ' day-only filter dates. dt is shared by all rows.
                    gnnew.ConvertToDate(CType(Container.FindControl("hidChdOut"), HtmlControls.HtmlInputHidden).Value, dt, "dd/MM/yyyy hh:mm:ss tt")
                    MRDMissingChartDto.CHDOUT = dt
                    MRDMissingChartDto.VSCSLNO = CType(Container.FindControl("hidvscslno"), HtmlControls.HtmlInputHidden).Value
                    ' RSCODE comes from hidReasonLIst and is copied back into hidRSCODE, so the
                    ' row keeps the chosen code if the page is rendered again.
                    MRDMissingChartDto.RSCODE = CType(Container.FindControl("hidReasonLIst"), HtmlControls.HtmlInputHidden).Value
                    CType(Container.FindControl("hidRSCODE"), HtmlControls.HtmlInputHidden).Value = MRDMissingChartDto.RSCODE
                    MRDMissingChartDto.RSDESC = CType(Container.FindControl("txtReasonList"), HtmlControls.HtmlInputText).Value
                    list.Add(MRDMissingChartDto)
                    ' sn starts as the string 0 and is converted to a number when it is
                    ' incremented and compared, so it ends equal to the number of rows added.
                    sn += 1
                End If
            End If
        Next

        ' When no row carries a reason, a warning is shown and focus goes to the first reason box,
        ' whose client id follows the repeater pattern Rptrchartlist_txtReasonList_0.
        If sn = 0 Then
            RunScript("ShowError('Warning','Reason cannot be blank');$('#Rptrchartlist_txtReasonList_0').focus();")
            Exit Sub
        End If
        If list.Count > 0 Then
            ' A False result from SaveMissingChart is reported as No data to save. No exception is
            ' caught in this method, so a failure thrown by the save is not handled here.
            Dim res As Boolean = mrbll.SaveMissingChart(list)
            If res Then
                RunScript("ShowError('Info','Data updated successfully')")
                Fill_Rptrchartlist()
                _genFun.RunScript(Me, "scrolltbl();", False)
                _genFun.RunScript(Me, "loadDate();", False)
            Else
                RunScript("ShowError('Warning','No data to save');")
            End If
        Else
            RunScript("ShowError('Warning','No data to save');")
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the doctor picker, then stores the posted hdnDocCode in Session DoCode only when it
    ''' is not blank, so an empty post keeps the earlier session value.
    ''' </summary>
    Protected Sub btnChangeDoctor_ServerClick(sender As Object, e As EventArgs) Handles btnChangeDoctor.ServerClick
        FillHospitalInfo()
        If hdnDocCode.Value.Trim.Length > 0 Then
            Session("DoCode") = hdnDocCode.Value
        End If
    End Sub

End Class
