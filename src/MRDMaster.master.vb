Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core
Imports System.Web
Imports System.Web.UI


''' <summary>
''' Master page that builds the shared frame for every page under it. It fills the hospital header
''' and the module title, the doctor selector, the report menus and the outlet list, and it sets the
''' session flags that those pages read. Most of the building happens only on the first request,
''' while the outlet check and its label run on every request.
''' </summary>
Public Class MRD_MRDMaster
    Inherits System.Web.UI.MasterPage

    ''' <summary>
    ''' Control fields are bound by ID to the markup. WithEvents is what lets the Handles clauses
    ''' below attach to hidLoad and btnChangeDoctor.
    ''' </summary>
    Protected WithEvents Masterhead As System.Web.UI.WebControls.ContentPlaceHolder
    Protected WithEvents ScriptManager_Master1 As System.Web.UI.ScriptManager
    Protected WithEvents alert1 As ASP.uicomponents_alerts_ascx
    Protected WithEvents lblUserName As System.Web.UI.WebControls.Label
    Protected WithEvents txtPassword As System.Web.UI.HtmlControls.HtmlInputPassword
    Protected WithEvents btnContinue As System.Web.UI.HtmlControls.HtmlButton
    Protected WithEvents hdnIdleTime As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents lblHospital As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lblHospitalAddress As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lblModuleTitle As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lblSearchFilter As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents liQuickView As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents liChartOut As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents liChartin As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents liChartinlist As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents liSearch As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents liAdmission As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents divHomeMenu As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lbloutletName As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents menuContainer As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lblDocName As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents btnDocSelect As System.Web.UI.HtmlControls.HtmlImage
    Protected WithEvents divspacer As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents divDocSel As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lblDocQualification As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lblDocSpeciality As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lblDocMobile As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents btnChangeDoctor As System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents hdnDocCode As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents divReportMenuSelector As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents hidLoad As System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents Hidden1 As System.Web.UI.HtmlControls.HtmlInputHidden
    ''' <summary>
    ''' Holds a comma-separated list of selected doctor codes. FillHospitalInfo reads it to caption
    ''' and check entries, and Load_Details overwrites it with every doctor code.
    ''' </summary>
    Protected WithEvents hdnDocCodeTemp As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnNSCode As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnOPIP As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnDocName As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnMISPage As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnAutoRefresh As System.Web.UI.HtmlControls.HtmlInputHidden
    ''' <summary>
    ''' Holds an inline style string posted back by the client. FillHospitalInfo applies it once to
    ''' divDocSel to restore the selector's state, then clears it.
    ''' </summary>
    Protected WithEvents hdnDocSelClicked As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents Hidden2 As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnNurseSelAll As System.Web.UI.HtmlControls.HtmlInputHidden
    ''' <summary>
    ''' Holds the text "True" or "False", parsed with CBool. While it is true and no codes are held,
    ''' every doctor in the selector is rendered checked.
    ''' </summary>
    Protected WithEvents hdnIpPageFirstTimeLoad As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnCentralHosp As System.Web.UI.HtmlControls.HtmlInputHidden
    ''' <summary>
    ''' Its text value is parsed with CBool to decide whether the "Select All Doctors" checkbox is
    ''' rendered checked.
    ''' </summary>
    Protected WithEvents hdnDocSelAll As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents Updatepanel_Master1 As System.Web.UI.UpdatePanel
    Protected WithEvents ToolBar1 As ASP.uicomponents_toolbar_ascx
    Protected WithEvents DoctorContentPlaceHolder As System.Web.UI.WebControls.ContentPlaceHolder
    Protected WithEvents DdlOutLet As System.Web.UI.WebControls.DropDownList
    Protected WithEvents hidoutCode As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents form1 As System.Web.UI.HtmlControls.HtmlForm

    ''' <summary>
    ''' Shared by Page_Load and LoadOutLets for outlet queries.
    ''' </summary>
    Private _Mrdbll As New MRDBLL
    ''' <summary>
    ''' Outlet table that Page_Load searches to turn the session outlet code into its OUC_DESC
    ''' caption.
    ''' </summary>
    Private _DtOutlet As New DataTable
    ''' <summary>
    ''' Set to "Y" by LoadOutLetList when no outlets come back. Page_Load then exits before the
    ''' specific menu, the verify rights and the outlet block.
    ''' </summary>
    Private _OutletCheck As String = "N"
    Private _genFun As New GenFunction

    ''' <summary>
    ''' Each request checks the session first. The first request then builds the header, menus and
    ''' rights. Every request, postbacks included, revalidates the stored outlet and sets its
    ''' caption.
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Dim objGenFunction As New GenFunction
        Dim objDetails As New SettingsBLL
        Dim docset As New DoctorSettingsDto
        Dim hosset As New HospitalSettingsDto
        Dim objLoginBll As New UserProfileBLL
        Dim dtdoctors As New DataTable
        ' Must run before any Session value is read below.
        objGenFunction.CheckSession()
        hosset = objDetails.GetHospitalSettings

        If IsPostBack = False Then
            ' Hidden inputs hold text, so these Boolean values are stored as "True" or "False" and
            ' read back later with CBool.
            hdnIpPageFirstTimeLoad.Value = True
            hdnDocSelClicked.Value = ""
            hdnDocSelAll.Value = False
            ' When no doctor is preselected in a central hospital, the first doctor of the session
            ' hospital is chosen. With no rows the field stays empty and FillHospitalInfo shows
            ' "No Doctors Selected".
            If hdnDocCodeTemp.Value.Trim.Length = 0 Then
                If hosset.CentralHospital = True Then
                    dtdoctors = objDetails.GetAllDoctors("", Session("hoCode"), "", "")

                    If dtdoctors.Rows.Count > 0 Then
                        hdnDocCodeTemp.Value = dtdoctors.Rows(0)("DO_CODE")
                    End If
                End If
            End If
            ' Must follow the preselection above, because FillHospitalInfo reads hdnDocCodeTemp to
            ' caption and check doctors.
            FillHospitalInfo()
            LoadMenu()
            LoadOutLetList()
            LoadLeftReportMenu()
            ' Exit Sub leaves Page_Load entirely. With no outlets, the outlet try block below is
            ' skipped as well, not only the menu and rights steps.
            If _OutletCheck = "Y" Then Exit Sub
            LoadSpecificMenu()

            ' Calling ToUpper makes the comparison with the two fixed user names case-insensitive.
            ' Those users get "Y" without a rights lookup.
            If Session("UserName").toupper = "NORTENIX" Or Session("UserName").ToUpper.Trim = "SUPERVISOR" Then
                Session("MRDVerify") = "Y"
            Else
                Session("MRDVerify") = CheckVerifyRights()
            End If

        End If
        ' Runs on every request, so a stored outlet is checked again on each postback.
        Try
            ' Len of Nothing is 0, so a missing session value takes the Else branch, which prompts
            ' outlet selection if outlets exist.
            If Len(Session("MRDOutletCode")) > 0 Then
                LoadOutLets(Session("MRDOutletCode"))
                hidoutCode.Value = Session("MRDOutletCode")
                _DtOutlet = _Mrdbll.GetMRDOutlets("C", "M", "MD", "")
                Dim text As String = ""
                If hidoutCode.Value <> "" Then
                    ' Select returns the rows whose OU_CODE matches, and the first row supplies
                    ' the caption. With no match the index throws, the Catch logs it, and the
                    ' label keeps its previous text.
                    text = _DtOutlet.Select("OU_CODE='" & hidoutCode.Value & "'")(0)("OUC_DESC")
                End If
                lbloutletName.InnerText = text
            Else
                LoadOutLets()
            End If
        Catch ex As Exception
            ' The exception is logged with the method name and request URL and then swallowed, so
            ' the page still renders.
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub

    ''' <summary>
    ''' Only the row count of the query is used. Without a code, the client outlet prompt
    ''' ChangeNSOutlet runs when any outlet exists. With a code, it runs when that code returns no
    ''' row.
    ''' </summary>
    Private Sub LoadOutLets(Optional ByVal oucode As String = "")

        Dim objNurseStationBLL As New NurseStationBLL
        Dim dtNurseStations As New DataTable

        Try
            dtNurseStations = _Mrdbll.GetMRDOutlets("", "M", "MD", oucode)

            If oucode = "" Then
                If dtNurseStations.Rows.Count > 0 Then
                    ' Passing True wraps the call in a jQuery ready handler, so it runs after the
                    ' page's elements exist.
                    RunScript("ChangeNSOutlet();", True)
                End If
            ElseIf dtNurseStations.Rows.Count = 0 Then
                RunScript("ChangeNSOutlet();", True)
            End If
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            ' No ready wrapper is added here, so the error call runs as soon as the script block
            ' loads.
            RunScript("ShowError('Error','LoadOutLets');")
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Binds the outlet drop-down with OUC_DESC as text and OU_Code as value. An empty result sets
    ''' _OutletCheck to "Y". On an exception the flag stays "N", so Page_Load continues.
    ''' </summary>
    Private Sub LoadOutLetList(Optional ByVal oucode As String = "")

        Dim objNurseStationBLL As New NurseStationBLL
        Dim dtNurseStations As New DataTable

        Try
            dtNurseStations = _Mrdbll.GetMRDOutlets("", "M", "MD", "")

            If dtNurseStations.Rows.Count > 0 Then
                DdlOutLet.DataSource = dtNurseStations
                DdlOutLet.DataTextField = "OUC_DESC"
                DdlOutLet.DataValueField = "OU_Code"
                DdlOutLet.DataBind()
            Else
                _OutletCheck = "Y"
            End If


        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Fills the hospital name and address, the alert ping interval, the module title, the doctor
    ''' caption and the doctor selector HTML. It runs on the first load and again from Load_Details.
    ''' </summary>
    Private Sub FillHospitalInfo()
        Dim objCriteria As Criteria
        Dim objDoctorBLL As New DoctorBLL
        Dim doctor As New DoctorDto
        Dim dtdoctors As DataTable
        Dim objHospitalBLL As New Cylaza.Mediware.CAS.Domain.HospitalBLL
        Dim settings As New Cylaza.Mediware.CAS.Core.HospitalDto
        Dim objMultiHospitalBLL As New Cylaza.Mediware.CAS.Domain.MultiHospitalBLL
        Dim objSpecialityBLL As New SpecialityBLL
        Dim objSpecialityDto As New SpecialityDto
        objCriteria = New Cylaza.Mediware.CAS.Core.Criteria()
        Dim objbl As New SettingsBLL
        ' Uses the first record returned for the empty criteria, so the indexer needs at least one
        ' hospital record.
        settings = objHospitalBLL.Retrieve(objCriteria)(0)
        ' Feeds the hospital's login validity interval to the alert control as its ping interval.
        Me.alert1.PingInterval = settings.UserLoginValidityIntervel

        'HospitalName & HosptialAddress
        If settings.CentralHospital = False Then
            ' For a non-central hospital, name and address come from the hospital settings record.
            ' Only non-empty address lines are joined with ", ".
            lblHospital.InnerText = settings.HospitalName
            Dim Address As String = ""
            ' Example: lines "12 Main St", "", "North", "" give "12 Main St, North". Each Trim
            ' call needs the line to be a non-null string.
            If settings.HospitalAddress1.Trim.Length > 0 Then Address = settings.HospitalAddress1.Trim
            If settings.HospitalAddress2.Trim.Length > 0 Then
                If Address.Length > 0 Then
                    Address = Address & ", " & settings.HospitalAddress2.Trim
                Else
                    Address = settings.HospitalAddress2.Trim
                End If
            End If
            If settings.HospitalAddress3.Trim.Length > 0 Then
                If Address.Length > 0 Then
                    Address = Address & ", " & settings.HospitalAddress3.Trim
                Else
                    Address = settings.HospitalAddress3.Trim
                End If
            End If
            If settings.HospitalAddress4.Trim.Length > 0 Then
                If Address.Length > 0 Then
                    Address = Address & ", " & settings.HospitalAddress4.Trim
                Else
                    Address = settings.HospitalAddress4.Trim
                End If
            End If
            lblHospitalAddress.InnerText = Address
        Else
            ' For a central hospital, the same criteria object is cleared and reused to fetch the
            ' multi-hospital row for Session("HoCode").
            objCriteria.Clear()
            objCriteria.Add("MH_Code", "=", Session("HoCode").ToString, "")
            Dim dtHospital As DataTable = objMultiHospitalBLL.RetrieveAsDt(objCriteria)
            If Not IsNothing(dtHospital) AndAlso dtHospital.Rows.Count > 0 Then
                lblHospital.InnerText = dtHospital.Rows(0)("MultiHospitalName")
                Dim Address As String = ""
                ' DBNull columns are skipped, but empty strings are still appended. That can leave
                ' a trailing ", ", which is cleaned up below.
                If Not IsDBNull(dtHospital.Rows(0)("MultiAddress1")) Then Address = dtHospital.Rows(0)("MultiAddress1")

                If Not IsDBNull(dtHospital.Rows(0)("MultiAddress2")) Then
                    If Address.Length > 0 Then
                        Address = Address & ", " & dtHospital.Rows(0)("MultiAddress2")
                    Else
                        Address = dtHospital.Rows(0)("MultiAddress2")
                    End If
                End If

                If Not IsDBNull(dtHospital.Rows(0)("MultiAddress3")) Then
                    If Address.Length > 0 Then
                        Address = Address & ", " & dtHospital.Rows(0)("MultiAddress3")
                    Else
                        Address = dtHospital.Rows(0)("MultiAddress3")
                    End If
                End If

                If Not IsDBNull(dtHospital.Rows(0)("MultiAddress4")) Then
                    If Address.Length > 0 Then
                        Address = Address & ", " & dtHospital.Rows(0)("MultiAddress4")
                    Else
                        Address = dtHospital.Rows(0)("MultiAddress4")
                    End If
                End If

                ' Example: "A, " becomes "A," after Trim and then "A" after TrimEnd of the comma.
                Dim remChars() As Char = {","c}
                lblHospitalAddress.InnerText = Address.Trim.TrimEnd(remChars)
            End If
        End If
        'ModuleName
        Dim objMenuBll As New MenuBLL
        ' The title comes from module "MD". With no row or a null name, the label keeps its markup
        ' text.
        Dim dtModule As DataTable = objMenuBll.GetModuleName("MD")
        If dtModule.Rows.Count > 0 AndAlso Not IsDBNull(dtModule.Rows(0)("MODL_NAME")) Then lblModuleTitle.InnerText = dtModule.Rows(0)("MODL_NAME")

        ' A doctor code posted in hdnDocCode replaces Session("DoCode"). An empty post falls back
        ' to the session value.
        Dim selectedDoctor As String = hdnDocCode.Value
        If selectedDoctor.Trim.Length > 0 Then
            Session("DoCode") = selectedDoctor.Trim
        Else
            selectedDoctor = Session("DoCode")
        End If

        ' The held codes are matched with a LIKE criterion. More than one hit gives the generic
        ' caption, and none clears the detail labels.
        Dim tempDoctor As String = hdnDocCodeTemp.Value
        If Len(tempDoctor) > 0 Then
            objCriteria.Clear()
            objCriteria.Add("DoCode", "like", tempDoctor, "")
            If objDoctorBLL.RetrieveDoctor(objCriteria).Count > 1 Then
                lblDocName.InnerText = "Selected Doctor"
            ElseIf objDoctorBLL.RetrieveDoctor(objCriteria).Count = 1 Then
                lblDocName.InnerText = "Dr. " & StrConv(doctor.DocName, VbStrConv.ProperCase)
            Else
                lblDocName.InnerText = "No Doctors Selected"
                lblDocQualification.InnerText = ""
                lblDocMobile.InnerText = ""
                lblDocSpeciality.InnerText = ""
            End If
        Else
            lblDocName.InnerText = "No Doctors Selected"
        End If

        Dim strListContent As String = ""
        Dim strClass As String = ""
        Dim blnCheck As String = ""
        ' The doctor list for the session hospital drives the selector built below.
        dtdoctors = objbl.GetAllDoctors("", Session("hoCode"), "", "")
        If Not hdnDocCodeTemp.Value = "" Then
            ' Several codes set a plural caption. A single code is matched exactly, and that
            ' doctor's name is shown in title case after "Dr. ".
            Dim arrDocCodes() As String = hdnDocCodeTemp.Value.Split(",")
            If arrDocCodes.Length > 1 Then
                lblDocName.InnerText = "Selected Doctor's"
                objCriteria.Clear()
            Else
                objCriteria.Clear()
                objCriteria.Add("DoCode", "=", hdnDocCodeTemp.Value, "")
                ' The indexer requires at least one match. The Nothing check only covers a null
                ' first element.
                doctor = objDoctorBLL.RetrieveDoctor(objCriteria)(0)
                If Not doctor Is Nothing Then
                    lblDocName.InnerText = "Dr. " & StrConv(doctor.DocName, VbStrConv.ProperCase)
                End If
            End If
        End If
        ' The selector is built only when the hospital has more than one doctor. Otherwise
        ' divDocSel is emptied.
        If dtdoctors.Rows.Count > 1 Then
            'Div start
            strListContent = "<div style='background-color: rgb(100, 93, 93);'>"
            strListContent = strListContent + "<span id='SpanDoc' class='DocSelTitle' style='width:90%;cursor:pointer;margin-top: 0px; margin-left: 0px;' >"
            strListContent = strListContent + "<label  for='ChkDrAll' style='cursor:pointer;'>Select All Doctors</label>"
            strListContent = strListContent + "<img id='btnDocChkDrAll' class='NewButton' style='width: 10px;height: 10px;float: right;margin-top: 1px;margin-right: 10%;display:none'  title='Select All' src='../img/Confirm.png'/>"
            ' CBool parses the stored "True" or "False" text to set the initial state of ChkDrAll.
            If CBool(hdnDocSelAll.Value) Then
                strListContent = strListContent + "<input type='checkbox' id='ChkDrAll' title='Select All' style='float: left;margin-right:2px;top: 2px;' checked='ckecked'/>"
            Else
                strListContent = strListContent + "<input type='checkbox' id='ChkDrAll' title='Select All' style='float: left;margin-right:2px;top: 2px;' />"
            End If

            strListContent = strListContent + "</span> <img id='imgDocClose' src='../Img/whiteclose.png' title='Close' class='BoxClose'></div>"
            strListContent = strListContent + "<ul>"
            'Div End
            Dim docdrow() As DataRow = dtdoctors.Select("", "DOC_NAME")
            For Each drow As DataRow In docdrow
                ' A row is marked Active and checked when its DO_CODE equals one of the held codes
                ' exactly. With "D1,D2", D1 matches, but "D1, D2" would not match D2 because of
                ' the space.
                Dim tempsplit() As String = hdnDocCodeTemp.Value.Split(",")

                If hdnDocCodeTemp.Value <> "" Then

                    strClass = ""
                    blnCheck = ""
                    For i = 0 To tempsplit.Length - 1
                        If drow("DO_CODE") = tempsplit(i) Then
                            strClass = " class='Active' "
                            blnCheck = " checked='checked' "
                        End If
                    Next
                Else
                    ' With no held codes, every doctor is checked on the first build and none on
                    ' later builds.
                    If CBool(hdnIpPageFirstTimeLoad.Value) = True Then
                        strClass = " class='Active' "
                        blnCheck = " checked='checked' "
                    Else
                        strClass = ""
                        blnCheck = ""
                    End If
                End If

                ' The data-docode and data-docname attributes carry each doctor's code and
                ' trimmed, title-cased name for the client script.
                strListContent = strListContent + "<li " & "data-docode=""" & drow("DO_CODE") & """ data-docname=""" & StrConv(Trim(drow("DOC_NAME")), VbStrConv.ProperCase) & """>" & "<a href='#' " & strClass & " > Dr. " & StrConv(Trim(drow("DOC_NAME")), VbStrConv.ProperCase) & "<input type='checkbox' " & blnCheck & " " & strClass & " style='float: right;margin-right: 19px;top: 3px;border-style: none;display:none'/>" & "</a></li>"
            Next
            ' Clearing the flag after the first build means a later postback with an empty list
            ' renders every doctor unchecked.
            If CBool(hdnIpPageFirstTimeLoad.Value) = True Then
                hdnIpPageFirstTimeLoad.Value = False
            End If
            strListContent = strListContent + "</ul>"
            strListContent = strListContent + "<input type='button' class='NewButton' id='btnDrOk' value='Ok' runat='server' style='width: 55px;margin-left: 101px;margin-top: 2px;display:none'/>"
            strListContent = strListContent + "<input type='button' class='NewButton' id='btnDrClose' value='Cancel' runat='server' style='width: 55px;margin-left: 4px;display:none' />"
            divDocSel.InnerHtml = strListContent
            ' A posted style is applied once and then cleared. Otherwise the selector gets its
            ' default position and stays hidden.
            If Not String.IsNullOrEmpty(Me.hdnDocSelClicked.Value) Then
                Me.divDocSel.Attributes.Add("style", Me.hdnDocSelClicked.Value)
                hdnDocSelClicked.Value = ""
            Else
                divDocSel.Attributes.Add("style", "left: 142px;border-left-width: 2px;border-left-style: solid;border-left-color: red;top: 88px;display: none;")
            End If
        Else
            divDocSel.InnerHtml = ""
        End If
    End Sub

    ''' <summary>
    ''' Builds the grouped report menu and the toolbar buttons from the user's "R" menu rows. Rows
    ''' must arrive grouped by MenuGroupId, because a new group block is opened whenever the id
    ''' changes.
    ''' </summary>
    Private Sub LoadMenu()
        Dim objMenuBLL As New MenuBLL
        Dim dtmenu As New DataTable
        ' prevGroup starts at 0, so the first row always opens a group. Closing tags are written
        ' only when a group id above 0 was seen.
        Dim prevGroup As Integer
        Dim StrBuilder As New System.Text.StringBuilder()
        Dim url As String = ""
        Dim SpecificMenu As New System.Collections.Generic.List(Of ToolBarButton)
        Try
            dtmenu = objMenuBLL.GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "MD", "R", "")
            For Each mdtRow As DataRow In dtmenu.Select
                If Not prevGroup = mdtRow("MenuGroupId") Then
                    If prevGroup > 0 Then StrBuilder.AppendLine("</div></div>")

                    StrBuilder.AppendLine("<div class='divMenuGroup'><label>" & mdtRow("MenuGroup") & "</label> <div class='divMenus LGBorder LGShadow'>")

                End If

                ' Placeholders are replaced only when the URL already has a query string. Example:
                ' "Rpt.aspx?ou=@Ou_Code" with outlet O1, MenuId 7, no report code, group 3 and
                ' module MD gives "Rpt.aspx?ou=O1&Nsubmenuid=7&Submenuid=3&Module=MD".
                If mdtRow("MenuUrl").ToString.IndexOf("?") > -1 Then

                    url = mdtRow("MenuUrl") & "&"
                    url = url.Replace("@Ou_Code", Session("OutletCode"))
                    url = url.Replace("@usercode", Session("UserCode"))
                    url = url.Replace("@username", Session("UserName"))
                    url = url.Replace("@HoCode", Session("HoCode"))
                    url = url.Replace("@DoCode", Session("DoCode"))
                Else
                    url = mdtRow("MenuUrl") & "?"
                End If
                url = url & "Nsubmenuid=" & mdtRow("MenuId")

                ' A ReportCode of 0 leaves out the Code parameter.
                If mdtRow("ReportCode") > 0 Then url = url & "&Code=" & mdtRow("ReportCode")
                url = url + "&Submenuid=" & mdtRow("MenuGroupId")

                url = url + "&Module=" & mdtRow("Module")

                ' Links open in the target named frmReports. Mid cuts the caption to 38
                ' characters, while the Title keeps the full name.
                StrBuilder.AppendLine("<div id='" & mdtRow("MenuId") & "' class='SMenu'><a href='" & url & "' target='frmReports' class='menulink' Title='" & mdtRow("MenuName") & "' " & "style='width:90%;text-decoration: none;'" & ">" & Mid(mdtRow("MenuName").ToString, 1, 38) & " </a></div>")
                ' Rows flagged "Y" in WMC_TOOLBUTTON also become toolbar buttons that reuse the
                ' same URL and name.
                If mdtRow("WMC_TOOLBUTTON") = "Y" Then
                    Dim objButton As New ToolBarButton()
                    objButton.ButtonCaption = mdtRow("MenuName")
                    objButton.ButtonUrl = url
                    objButton.ButtonId = mdtRow("MenuId")
                    objButton.ButtonTooltip = mdtRow("MenuName")
                    SpecificMenu.Add(objButton)
                End If

                prevGroup = mdtRow("MenuGroupId")
            Next

            If prevGroup > 0 Then StrBuilder.AppendLine("</div></div>")

            ' With no rows, the selector, the home menu and the imgMenuSelector image are hidden,
            ' and a no-rights message is set.
            If dtmenu.Rows.Count > 0 Then
                divReportMenuSelector.InnerHtml = StrBuilder.ToString
                divHomeMenu.Visible = True
            Else
                divReportMenuSelector.Visible = False
                divHomeMenu.Visible = False
                RunScript("$('#imgMenuSelector').hide();", True)
                divReportMenuSelector.InnerHtml = "<div style='margin-top:10px;padding-left:10px;font-size:12px;'>There is no menu available for you. You have no rights !</div>"
            End If
            ' The toolbar list is assigned even when it is empty, but not when an exception
            ' occurs.
            ToolBar1.ToolButtonList = SpecificMenu
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to load menu.');")
        End Try
    End Sub

    ''' <summary>
    ''' Builds the left accordion menu from the user's "MM" rows, using the same URL rules as
    ''' LoadMenu. Returns True on success and False after a logged exception.
    ''' </summary>
    Private Function LoadLeftReportMenu() As Boolean
        Dim objMenuBLL As New MenuBLL
        Dim dtmenu As New DataTable
        Dim prevGroup As Integer
        Dim StrBuilder As New System.Text.StringBuilder()
        Dim url As String = ""
        Try
            dtmenu = objMenuBLL.GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "MD", "R", "MM")
            For Each mdtRow As DataRow In dtmenu.Select
                If Not prevGroup = mdtRow("MenuGroupId") Then
                    If prevGroup > 0 Then
                        StrBuilder.AppendLine("</article>")
                        StrBuilder.AppendLine("</div>")
                    End If
                    StrBuilder.AppendLine("<div class='divMenuGroup'>")
                    ' All group radios share the name 'accordion', so checking one unchecks the
                    ' others, which lets a single group open at a time.
                    StrBuilder.AppendLine("<input id='ac-" & mdtRow("MenuGroupId") & "' name='accordion' type='radio' />")
                    StrBuilder.AppendLine("<label class='GroupTitle' for='ac-" & mdtRow("MenuGroupId") & "'>" & mdtRow("MenuGroup") & "</label>")
                    StrBuilder.AppendLine("<article class='ac-medium'>")
                End If

                url = mdtRow("MenuUrl")
                If mdtRow("MenuUrl").ToString.IndexOf("?") > -1 Then
                    url = mdtRow("MenuUrl") & "&"

                    url = url.Replace("@Ou_Code", Session("OutletCode"))
                    url = url.Replace("@usercode", Session("UserCode"))
                    url = url.Replace("@username", Session("UserName"))
                    url = url.Replace("@HoCode", Session("HoCode"))
                    url = url.Replace("@DoCode", Session("DoCode"))
                Else
                    url = mdtRow("MenuUrl") & "?"
                End If
                url = url & "Nsubmenuid=" & mdtRow("MenuId")
                If mdtRow("ReportCode") > 0 Then url = url & "&Code=" & mdtRow("ReportCode")
                url = url + "&Submenuid=" & mdtRow("MenuGroupId")
                url = url + "&Module=" & mdtRow("Module")
                ' DataRow column lookup ignores case, so MENUURL reads the same column as MenuUrl.
                If mdtRow("MENUURL").ToString.Contains("DynReportForm") Then 'if dynamic form then send report type as dynamic
                    url = url + "&Rtype=Dynamic"
                End If
                ' The client reads the URL from data-url. The ExtUrl class is added when the
                ' lowercased URL contains "exturl" after its first character.
                StrBuilder.AppendLine("<div id='" & mdtRow("MenuId") & "' data-url='" & url & "' class='SMenu " & IIf(url.ToLower.IndexOf("exturl") > 0, "ExtUrl", "") & "'>" & mdtRow("MenuName") & "</div>")
                prevGroup = mdtRow("MenuGroupId")
            Next

            If prevGroup > 0 Then
                StrBuilder.AppendLine("</article>")
                StrBuilder.AppendLine("</div>")
            End If

            If dtmenu.Rows.Count > 0 Then
                menuContainer.InnerHtml = StrBuilder.ToString()
            Else
                menuContainer.InnerHtml = "<div style='margin-top:10px;padding-left:10px;font-size:12px;'>There is no menu available for you. You have no rights !<div>"
            End If
            Return True
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The key combines a timestamp with an Rnd value so that each call registers its own block,
    ''' since ScriptManager ignores a repeated key. The final True adds the script tags, and
    ''' addScriptTag only adds the ready wrapper.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
        If addScriptTag = True Then Script = "$(document).ready(function() {   " & Script & "});"
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType, DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)
    End Sub

    ''' <summary>
    ''' Returns the value of the MRDVF right for the session user in module "MD". Page_Load stores
    ''' it in Session("MRDVerify").
    ''' </summary>
    Private Function CheckVerifyRights() As String
        Dim objBll As New MRDBLL
        Dim Val As String
        Val = objBll.CheckVerifyRights(Session("HoCode"), Session("UserCode"), "MD", "MRDVF")
        Return Val
    End Function

    ''' <summary>
    ''' Shows the top menu items whose CMENU_UNIQUEID appears in the user's "TM" rows, and ignores
    ''' unknown ids. Items are never hidden here, so the markup decides their default. With no rows
    ''' the rights notice is shown and patient search is hidden.
    ''' </summary>
    Private Function LoadSpecificMenu() As Boolean
        Dim objMenuBLL As New MenuBLL
        Dim dtmenu As New DataTable

        Try
            dtmenu = objMenuBLL.GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "MD", "S", "TM")
            If dtmenu.Rows.Count > 0 Then
                For Each mdtRow As DataRow In dtmenu.Select

                    If mdtRow("CMENU_UNIQUEID") = "DB" Then
                        liQuickView.Visible = True
                    ElseIf mdtRow("CMENU_UNIQUEID") = "CO" Then
                        liChartOut.Visible = True
                    ElseIf mdtRow("CMENU_UNIQUEID") = "CI" Then
                        liChartin.Visible = True
                    ElseIf mdtRow("CMENU_UNIQUEID") = "CL" Then
                        liChartinlist.Visible = True
                    ElseIf mdtRow("CMENU_UNIQUEID") = "ICD" Then
                        liSearch.Visible = True
                    ElseIf mdtRow("CMENU_UNIQUEID") = "AL" Then
                        liAdmission.Visible = True
                    End If

                Next
            Else
                RunScript("$('#DivRights').show();$('#PatientSearchDiv').hide();", True)
            End If
            Return True
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Clears Session("Loaded") when the client triggers this hidden button.
    ''' </summary>
    Protected Sub hidLoad_ServerClick(sender As Object, e As EventArgs) Handles hidLoad.ServerClick
        Session("Loaded") = ""
    End Sub

    ''' <summary>
    ''' Changing doctor rebuilds the header, the selector and the top menu through Load_Details.
    ''' </summary>
    Protected Sub btnChangeDoctor_ServerClick(sender As Object, e As EventArgs) Handles btnChangeDoctor.ServerClick
        Load_Details()
    End Sub

    ''' <summary>
    ''' Renders the selector from the posted selection first, then writes every doctor code into
    ''' hdnDocCodeTemp for the response. Example: codes D1 and D2 give "D1,D2". With no doctors, the
    ''' field is left as posted.
    ''' </summary>
    Private Sub Load_Details()
        Dim objSettings As New Cylaza.Mediware.CAS.Domain.SettingsBLL
        Dim docset As New Cylaza.Mediware.CAS.Core.DoctorSettingsDto
        Dim hosset As New Cylaza.Mediware.CAS.Core.HospitalSettingsDto
        Try
            FillHospitalInfo()
            LoadSpecificMenu()
            Dim dtdoctors As New DataTable
            Dim tempDocCode As String = ""
            dtdoctors = objSettings.GetAllDoctors("", Session("hoCode"), "", "")
            If Not (dtdoctors.Rows.Count = 0) Then
                For Each drow As DataRow In dtdoctors.Rows
                    If Not IsDBNull(drow("DO_CODE")) Then
                        tempDocCode = tempDocCode & drow("DO_CODE") & ","
                    End If
                Next
                ' A non-empty list always ends with a comma, so the substring up to LastIndexOf
                ' drops it. When every code is DBNull, the field becomes empty.
                If Not String.IsNullOrEmpty(tempDocCode) Then
                    hdnDocCodeTemp.Value = tempDocCode.Substring(0, tempDocCode.LastIndexOf(","))
                Else
                    hdnDocCodeTemp.Value = ""
                End If
            End If
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

End Class
