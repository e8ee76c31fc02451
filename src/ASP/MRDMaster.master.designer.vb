Option Strict Off
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

<Global.System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()> _
Public Class mrd_mrdmaster_master
    Inherits Global.MRD_MRDMaster

    Private __Template_Masterhead As ITemplate

    Private __Template_DoctorContentPlaceHolder As ITemplate

    Private Shared __initialized As Boolean

    Private Shared __stringResource As Object

    <DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/MRD/MRDMaster.master"
        If Not mrd_mrdmaster_master.__initialized Then
            mrd_mrdmaster_master.__stringResource = Me.ReadStringResource()
            mrd_mrdmaster_master.__initialized = True
        End If
        Me.ContentPlaceHolders.Add("masterhead")
        Me.ContentPlaceHolders.Add("doctorcontentplaceholder")
    End Sub

    <TemplateInstanceAttribute(TemplateInstance.Single)> _
    <TemplateContainer(GetType(MasterPage))> _
    Public Overridable Property Template_Masterhead() As ITemplate
        Get
            Return Me.__Template_Masterhead
        End Get
        Set(ByVal value As ITemplate)
            Me.__Template_Masterhead = value
        End Set
    End Property

    <TemplateContainer(GetType(MasterPage))> _
    <TemplateInstanceAttribute(TemplateInstance.Single)> _
    Public Overridable Property Template_DoctorContentPlaceHolder() As ITemplate
        Get
            Return Me.__Template_DoctorContentPlaceHolder
        End Get
        Set(ByVal value As ITemplate)
            Me.__Template_DoctorContentPlaceHolder = value
        End Set
    End Property

    <DebuggerNonUserCode()> _
    Private Function __BuildControlMasterhead() As ContentPlaceHolder
        Dim __ctrl As ContentPlaceHolder = New ContentPlaceHolder()
        Me.Masterhead = __ctrl
        __ctrl.ID = "Masterhead"
        If Me.ContentTemplates IsNot Nothing Then
            Me.__Template_Masterhead = CType(Me.ContentTemplates("Masterhead"), ITemplate)
        End If
        If Me.__Template_Masterhead IsNot Nothing Then
            Me.InstantiateInContentPlaceHolder(__ctrl, Me.__Template_Masterhead)
        Else
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        End If
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlScriptManager_Master1() As ScriptManager
        Dim __ctrl As ScriptManager = New ScriptManager()
        Me.ScriptManager_Master1 = __ctrl
        __ctrl.ID = "ScriptManager_Master1"
        __ctrl.AsyncPostBackTimeout = 300
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlalert1() As Global.ASP.uicomponents_alerts_ascx
        Dim __ctrl As Global.ASP.uicomponents_alerts_ascx = New Global.ASP.uicomponents_alerts_ascx()
        Me.alert1 = __ctrl
        __ctrl.InitializeAsUserControl(Me.Page)
        __ctrl.ID = "alert1"
        __ctrl.CurrentModule = "MD"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControllblUserName() As Label
        Dim __ctrl As Label = New Label()
        Me.lblUserName = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "lblUserName"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControltxtPassword() As HtmlInputPassword
        Dim __ctrl As HtmlInputPassword = New HtmlInputPassword()
        Me.txtPassword = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "password")
        __ctrl.ID = "txtPassword"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlbtnContinue() As HtmlButton
        Dim __ctrl As HtmlButton = New HtmlButton()
        Me.btnContinue = __ctrl
        __ctrl.ID = "btnContinue"
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            Continue"))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlhdnIdleTime() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdnIdleTime = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnIdleTime"
        __ctrl.Value = ""
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControllblHospital() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("h1")
        Me.lblHospital = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "HospName")
        __ctrl.ID = "lblHospital"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin: 0px; margin-top: 5px;")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                Hospital Name"))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControllblHospitalAddress() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("h2")
        Me.lblHospitalAddress = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "HospAddress")
        __ctrl.ID = "lblHospitalAddress"
        __ctrl.Visible = True
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-left: 10px;" & vbCrLf & "                margin-top: -14px;")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                Address, City, State. 12345678"))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControllblModuleTitle() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("h1")
        Me.lblModuleTitle = __ctrl
        __ctrl.ID = "lblModuleTitle"
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "ModuleName")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                MRD"))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControllblSearchFilter() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("span")
        Me.lblSearchFilter = __ctrl
        __ctrl.ID = "lblSearchFilter"
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "HospAddress")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "cursor: pointer;" & vbCrLf & "                text-align: right;")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl("Patient ID"))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlliQuickView() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("li")
        Me.liQuickView = __ctrl
        __ctrl.ID = "liQuickView"
        __ctrl.Visible = False
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl("<a href=""#"" id=""mnuQuickView"">Dashboard</a>"))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlliChartOut() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("li")
        Me.liChartOut = __ctrl
        __ctrl.ID = "liChartOut"
        __ctrl.Visible = False
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl("<a href=""#"" id=""mnuChartOut"">Chart" & vbCrLf & "                    out</a>"))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlliChartin() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("li")
        Me.liChartin = __ctrl
        __ctrl.ID = "liChartin"
        __ctrl.Visible = False
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl("<a href=""#"" id=""mnuChartin"">Chart" & vbCrLf & "                    in</a>"))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlliChartinlist() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("li")
        Me.liChartinlist = __ctrl
        __ctrl.ID = "liChartinlist"
        __ctrl.Visible = False
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl("<a href=""#"" id=""mnuChartinlist"">" & vbCrLf & "                    Multiple Chart in</a>"))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlliSearch() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("li")
        Me.liSearch = __ctrl
        __ctrl.ID = "liSearch"
        __ctrl.Visible = False
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl("<a href=""#"" id=""mnuPatientSearch"">Diagnosis" & vbCrLf & "                    marking</a>"))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlliAdmission() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("li")
        Me.liAdmission = __ctrl
        __ctrl.ID = "liAdmission"
        __ctrl.Visible = False
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl("<a href=""#"" id=""mnuAdmissionList"">" & vbCrLf & "                    In-Patients</a>"))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControldivHomeMenu() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Me.divHomeMenu = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "divHomeMenu"
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <img src=""../img/CommonMenuSeletorWhite.png"" style=""vertical-align: middle; height: 20px;" & vbCrLf & "                        padding-right: 5px;"">Menu" & vbCrLf & "                "))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControllbloutletName() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("span")
        Me.lbloutletName = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "lbloutletName"
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "DropDownPanel")
        CType(__ctrl, IAttributeAccessor).SetAttribute("title", "Current outlet. Click here to change outLet")
        CType(__ctrl, IAttributeAccessor).SetAttribute("onclick", "ChangeNSOutlet();")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 3px; font-weight: bold;" & vbCrLf & "                        float: left;")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl("Select An Outlet"))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlmenuContainer() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("section")
        Me.menuContainer = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "ac-container")
        __ctrl.ID = "menuContainer"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 0px;")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl("                            " & vbCrLf & "                            <div class='divMenuGroup'>" & vbCrLf & "                            </div>" & vbCrLf & "                </div>" & vbCrLf & "                "))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControllblDocName() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("span")
        Me.lblDocName = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "DropDownPanel")
        __ctrl.ID = "lblDocName"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "cursor: pointer;" & vbCrLf & "                    margin-left: 10px; display: none; padding-right: 25px; margin-top: 3px; font-weight: bold;")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlbtnDocSelect() As HtmlImage
        Dim __ctrl As HtmlImage = New HtmlImage()
        Me.btnDocSelect = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.Src = "../Img/down.png"
        __ctrl.ID = "btnDocSelect"
        CType(__ctrl, IAttributeAccessor).SetAttribute("title", "Change Doctor")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-left: -27px; padding: 6px; vertical-align: text-bottom; display: none;")
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControldivspacer() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("span")
        Me.divspacer = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Spacer")
        __ctrl.ID = "divspacer"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControldivDocSel() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Me.divDocSel = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "divDocSel"
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "LGShadow")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "left: 9px; border-left: 2px solid red;" & vbCrLf & "                    display: none;")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControllblDocQualification() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("span")
        Me.lblDocQualification = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "DocEducation")
        __ctrl.ID = "lblDocQualification"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControllblDocSpeciality() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("span")
        Me.lblDocSpeciality = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Speciality")
        __ctrl.ID = "lblDocSpeciality"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControllblDocMobile() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("span")
        Me.lblDocMobile = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "DocMobile")
        __ctrl.ID = "lblDocMobile"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlbtnChangeDoctor() As HtmlInputButton
        Dim __ctrl As HtmlInputButton = New HtmlInputButton()
        Me.btnChangeDoctor = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
        __ctrl.ID = "btnChangeDoctor"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display: none")
        __ctrl.Value = "Change Doctor"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlhdnDocCode() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdnDocCode = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnDocCode"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControldivReportMenuSelector() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Me.divReportMenuSelector = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "divReportMenuSelector"
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "CommonMenuSelector LGBorder LGShadow ac-container")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    Menu area" & vbCrLf & "                "))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlhidLoad() As HtmlInputButton
        Dim __ctrl As HtmlInputButton = New HtmlInputButton()
        Me.hidLoad = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
        __ctrl.ID = "hidLoad"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlHidden1() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.Hidden1 = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "Hidden1"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlhdnDocCodeTemp() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdnDocCodeTemp = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnDocCodeTemp"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlhdnNSCode() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdnNSCode = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnNSCode"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlhdnOPIP() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdnOPIP = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnOPIP"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlhdnDocName() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdnDocName = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnDocName"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlhdnMISPage() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdnMISPage = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnMISPage"
        __ctrl.Value = ""
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlhdnAutoRefresh() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdnAutoRefresh = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnAutoRefresh"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlhdnDocSelClicked() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdnDocSelClicked = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "hdnDocSelClicked"
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlHidden2() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.Hidden2 = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "Hidden2"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlhdnNurseSelAll() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdnNurseSelAll = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnNurseSelAll"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlhdnIpPageFirstTimeLoad() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdnIpPageFirstTimeLoad = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnIpPageFirstTimeLoad"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlhdnCentralHosp() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdnCentralHosp = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnCentralHosp"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlhdnDocSelAll() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdnDocSelAll = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnDocSelAll"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control2(ByVal __ctrl As Control)
        Dim __ctrl1 As HtmlGenericControl = Me.__BuildControldivHomeMenu()
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
        Dim __ctrl2 As HtmlGenericControl = Me.__BuildControllbloutletName()
        __parser.AddParsedSubObject(__ctrl2)
        Dim __ctrl3 As HtmlGenericControl = Me.__BuildControlmenuContainer()
        __parser.AddParsedSubObject(__ctrl3)
        Dim __ctrl4 As HtmlGenericControl = Me.__BuildControllblDocName()
        __parser.AddParsedSubObject(__ctrl4)
        Dim __ctrl5 As HtmlImage = Me.__BuildControlbtnDocSelect()
        __parser.AddParsedSubObject(__ctrl5)
        Dim __ctrl6 As HtmlGenericControl = Me.__BuildControldivspacer()
        __parser.AddParsedSubObject(__ctrl6)
        Dim __ctrl7 As HtmlGenericControl = Me.__BuildControldivDocSel()
        __parser.AddParsedSubObject(__ctrl7)
        Dim __ctrl8 As HtmlGenericControl = Me.__BuildControllblDocQualification()
        __parser.AddParsedSubObject(__ctrl8)
        Dim __ctrl9 As HtmlGenericControl = Me.__BuildControllblDocSpeciality()
        __parser.AddParsedSubObject(__ctrl9)
        Dim __ctrl10 As HtmlGenericControl = Me.__BuildControllblDocMobile()
        __parser.AddParsedSubObject(__ctrl10)
        Dim __ctrl11 As HtmlInputButton = Me.__BuildControlbtnChangeDoctor()
        __parser.AddParsedSubObject(__ctrl11)
        Dim __ctrl12 As HtmlInputHidden = Me.__BuildControlhdnDocCode()
        __parser.AddParsedSubObject(__ctrl12)
        Dim __ctrl13 As HtmlGenericControl = Me.__BuildControldivReportMenuSelector()
        __parser.AddParsedSubObject(__ctrl13)
        Dim __ctrl14 As HtmlInputButton = Me.__BuildControlhidLoad()
        __parser.AddParsedSubObject(__ctrl14)
        Dim __ctrl15 As HtmlInputHidden = Me.__BuildControlHidden1()
        __parser.AddParsedSubObject(__ctrl15)
        Dim __ctrl16 As HtmlInputHidden = Me.__BuildControlhdnDocCodeTemp()
        __parser.AddParsedSubObject(__ctrl16)
        Dim __ctrl17 As HtmlInputHidden = Me.__BuildControlhdnNSCode()
        __parser.AddParsedSubObject(__ctrl17)
        Dim __ctrl18 As HtmlInputHidden = Me.__BuildControlhdnOPIP()
        __parser.AddParsedSubObject(__ctrl18)
        Dim __ctrl19 As HtmlInputHidden = Me.__BuildControlhdnDocName()
        __parser.AddParsedSubObject(__ctrl19)
        Dim __ctrl20 As HtmlInputHidden = Me.__BuildControlhdnMISPage()
        __parser.AddParsedSubObject(__ctrl20)
        Dim __ctrl21 As HtmlInputHidden = Me.__BuildControlhdnAutoRefresh()
        __parser.AddParsedSubObject(__ctrl21)
        Dim __ctrl22 As HtmlInputHidden = Me.__BuildControlhdnDocSelClicked()
        __parser.AddParsedSubObject(__ctrl22)
        Dim __ctrl23 As HtmlInputHidden = Me.__BuildControlHidden2()
        __parser.AddParsedSubObject(__ctrl23)
        Dim __ctrl24 As HtmlInputHidden = Me.__BuildControlhdnNurseSelAll()
        __parser.AddParsedSubObject(__ctrl24)
        Dim __ctrl25 As HtmlInputHidden = Me.__BuildControlhdnIpPageFirstTimeLoad()
        __parser.AddParsedSubObject(__ctrl25)
        Dim __ctrl26 As HtmlInputHidden = Me.__BuildControlhdnCentralHosp()
        __parser.AddParsedSubObject(__ctrl26)
        Dim __ctrl27 As HtmlInputHidden = Me.__BuildControlhdnDocSelAll()
        __parser.AddParsedSubObject(__ctrl27)
        __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control2))
    End Sub

    Private Sub __Render__control2(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        __w.Write(vbCrLf & "                ")
        parameterContainer.Controls(0).RenderControl(__w)
        __w.Write(vbCrLf & "                <div style=""float: left; margin-left: 10px; margin-top: 0px;"">" & vbCrLf & "                    ")
        parameterContainer.Controls(1).RenderControl(__w)
        Me.WriteUTF8ResourceString(__w, 0, 412, True)
        parameterContainer.Controls(2).RenderControl(__w)
        __w.Write(" </div> ")
        parameterContainer.Controls(3).RenderControl(__w)
        __w.Write(vbCrLf & "                ")
        parameterContainer.Controls(4).RenderControl(__w)
        __w.Write(vbCrLf & "                ")
        parameterContainer.Controls(5).RenderControl(__w)
        __w.Write(vbCrLf & "                ")
        parameterContainer.Controls(6).RenderControl(__w)
        __w.Write(vbCrLf & "                ")
        parameterContainer.Controls(7).RenderControl(__w)
        parameterContainer.Controls(8).RenderControl(__w)
        parameterContainer.Controls(9).RenderControl(__w)
        Me.WriteUTF8ResourceString(__w, 412, 341, True)
        parameterContainer.Controls(10).RenderControl(__w)
        Me.WriteUTF8ResourceString(__w, 753, 1017, True)
        __w.Write(StrConv(CStr(IIf(Me.Session("UserRealName").ToString().Trim().Length > 0, Me.Session("UserRealName"), Me.Session("UserName"))), VbStrConv.ProperCase))
        __w.Write("</span><br />" & vbCrLf & "                            <span class=""TextNormal"">" & vbCrLf & "                                ")
        __w.Write(StrConv(CStr(Me.Session("Designation")), VbStrConv.ProperCase))
        Me.WriteUTF8ResourceString(__w, 1770, 548, True)
        __w.Write(StrConv(CStr(IIf(Me.Session("UserRealName").ToString().Trim().Length > 0, Me.Session("UserRealName"), Me.Session("UserName"))), VbStrConv.ProperCase))
        __w.Write("</span>" & vbCrLf & "                    ")
        parameterContainer.Controls(11).RenderControl(__w)
        __w.Write(vbCrLf & "                </div>" & vbCrLf & "                <div id=""DivServerTime"">" & vbCrLf & "                    <span id=""spnServerDate"" class=""ServerDate"">" & vbCrLf & "                        ")
        __w.Write(DateTime.Today.ToString("dd dddd, MMM yyyy", Global.System.Globalization.CultureInfo.InvariantCulture))
        __w.Write("</span>" & vbCrLf & "                    <span id=""spnServerTime"" class=""ServerTime"">" & vbCrLf & "                        ")
        __w.Write(DateTime.Now.ToString("hh:mm tt", Global.System.Globalization.CultureInfo.InvariantCulture))
        Me.WriteUTF8ResourceString(__w, 2318, 503, True)
        parameterContainer.Controls(12).RenderControl(__w)
        __w.Write(vbCrLf & "                ")
        parameterContainer.Controls(13).RenderControl(__w)
        __w.Write(vbCrLf & "                ")
        parameterContainer.Controls(14).RenderControl(__w)
        __w.Write(vbCrLf & "                ")
        parameterContainer.Controls(15).RenderControl(__w)
        __w.Write(vbCrLf & "                ")
        parameterContainer.Controls(16).RenderControl(__w)
        __w.Write(vbCrLf & "                ")
        parameterContainer.Controls(17).RenderControl(__w)
        __w.Write(vbCrLf & "                ")
        parameterContainer.Controls(18).RenderControl(__w)
        __w.Write(vbCrLf & "                ")
        parameterContainer.Controls(19).RenderControl(__w)
        __w.Write(vbCrLf & "                ")
        parameterContainer.Controls(20).RenderControl(__w)
        __w.Write(vbCrLf & "                ")
        parameterContainer.Controls(21).RenderControl(__w)
        __w.Write(vbCrLf & "                ")
        parameterContainer.Controls(22).RenderControl(__w)
        __w.Write(vbCrLf & "                ")
        parameterContainer.Controls(23).RenderControl(__w)
        __w.Write(vbCrLf & "                ")
        parameterContainer.Controls(24).RenderControl(__w)
        __w.Write(vbCrLf & "                ")
        parameterContainer.Controls(25).RenderControl(__w)
        __w.Write(vbCrLf & "                ")
        parameterContainer.Controls(26).RenderControl(__w)
        __w.Write(vbCrLf & "            ")
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control4() As AsyncPostBackTrigger
        Dim __ctrl As AsyncPostBackTrigger = New AsyncPostBackTrigger()
        __ctrl.ControlID = "hidLoad"
        __ctrl.EventName = "ServerClick"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control3(ByVal __ctrl As UpdatePanelTriggerCollection)
        Dim __ctrl1 As AsyncPostBackTrigger = Me.__BuildControl__control4()
        __ctrl.Add(__ctrl1)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControlUpdatepanel_Master1() As UpdatePanel
        Dim __ctrl As UpdatePanel = New UpdatePanel()
        Me.Updatepanel_Master1 = __ctrl
        __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
        __ctrl.ID = "Updatepanel_Master1"
        Me.__BuildControl__control3(__ctrl.Triggers)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlToolBar1() As Global.ASP.uicomponents_toolbar_ascx
        Dim __ctrl As Global.ASP.uicomponents_toolbar_ascx = New Global.ASP.uicomponents_toolbar_ascx()
        Me.ToolBar1 = __ctrl
        __ctrl.InitializeAsUserControl(Me.Page)
        __ctrl.ID = "ToolBar1"
        __ctrl.Autohide = True
        __ctrl.ShowCaption = True
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlDoctorContentPlaceHolder() As ContentPlaceHolder
        Dim __ctrl As ContentPlaceHolder = New ContentPlaceHolder()
        Me.DoctorContentPlaceHolder = __ctrl
        __ctrl.ID = "DoctorContentPlaceHolder"
        If Me.ContentTemplates IsNot Nothing Then
            Me.__Template_DoctorContentPlaceHolder = CType(Me.ContentTemplates("DoctorContentPlaceHolder"), ITemplate)
        End If
        If Me.__Template_DoctorContentPlaceHolder IsNot Nothing Then
            Me.InstantiateInContentPlaceHolder(__ctrl, Me.__Template_DoctorContentPlaceHolder)
        Else
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        End If
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlDdlOutLet() As DropDownList
        Dim __ctrl As DropDownList = New DropDownList()
        Me.DdlOutLet = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "DdlOutLet"
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "chooseCombo")
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 100%;")
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlhidoutCode() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hidoutCode = __ctrl
        __ctrl.ID = "hidoutCode"
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlform1() As HtmlForm
        Dim __ctrl As HtmlForm = New HtmlForm()
        Me.form1 = __ctrl
        __ctrl.ID = "form1"
        Dim __ctrl1 As ScriptManager = Me.__BuildControlScriptManager_Master1()
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
        Dim __ctrl2 As Global.ASP.uicomponents_alerts_ascx = Me.__BuildControlalert1()
        __parser.AddParsedSubObject(__ctrl2)
        Dim __ctrl3 As Label = Me.__BuildControllblUserName()
        __parser.AddParsedSubObject(__ctrl3)
        Dim __ctrl4 As HtmlInputPassword = Me.__BuildControltxtPassword()
        __parser.AddParsedSubObject(__ctrl4)
        Dim __ctrl5 As HtmlButton = Me.__BuildControlbtnContinue()
        __parser.AddParsedSubObject(__ctrl5)
        Dim __ctrl6 As HtmlInputHidden = Me.__BuildControlhdnIdleTime()
        __parser.AddParsedSubObject(__ctrl6)
        Dim __ctrl7 As HtmlGenericControl = Me.__BuildControllblHospital()
        __parser.AddParsedSubObject(__ctrl7)
        Dim __ctrl8 As HtmlGenericControl = Me.__BuildControllblHospitalAddress()
        __parser.AddParsedSubObject(__ctrl8)
        Dim __ctrl9 As HtmlGenericControl = Me.__BuildControllblModuleTitle()
        __parser.AddParsedSubObject(__ctrl9)
        Dim __ctrl10 As HtmlGenericControl = Me.__BuildControllblSearchFilter()
        __parser.AddParsedSubObject(__ctrl10)
        Dim __ctrl11 As HtmlGenericControl = Me.__BuildControlliQuickView()
        __parser.AddParsedSubObject(__ctrl11)
        Dim __ctrl12 As HtmlGenericControl = Me.__BuildControlliChartOut()
        __parser.AddParsedSubObject(__ctrl12)
        Dim __ctrl13 As HtmlGenericControl = Me.__BuildControlliChartin()
        __parser.AddParsedSubObject(__ctrl13)
        Dim __ctrl14 As HtmlGenericControl = Me.__BuildControlliChartinlist()
        __parser.AddParsedSubObject(__ctrl14)
        Dim __ctrl15 As HtmlGenericControl = Me.__BuildControlliSearch()
        __parser.AddParsedSubObject(__ctrl15)
        Dim __ctrl16 As HtmlGenericControl = Me.__BuildControlliAdmission()
        __parser.AddParsedSubObject(__ctrl16)
        Dim __ctrl17 As UpdatePanel = Me.__BuildControlUpdatepanel_Master1()
        __parser.AddParsedSubObject(__ctrl17)
        Dim __ctrl18 As Global.ASP.uicomponents_toolbar_ascx = Me.__BuildControlToolBar1()
        __parser.AddParsedSubObject(__ctrl18)
        Dim __ctrl19 As ContentPlaceHolder = Me.__BuildControlDoctorContentPlaceHolder()
        __parser.AddParsedSubObject(__ctrl19)
        Dim __ctrl20 As DropDownList = Me.__BuildControlDdlOutLet()
        __parser.AddParsedSubObject(__ctrl20)
        Dim __ctrl21 As HtmlInputHidden = Me.__BuildControlhidoutCode()
        __parser.AddParsedSubObject(__ctrl21)
        __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Renderform1))
        Return __ctrl
    End Function

    Private Sub __Renderform1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        __w.Write(vbCrLf & "    ")
        parameterContainer.Controls(0).RenderControl(__w)
        __w.Write(vbCrLf & "    ")
        parameterContainer.Controls(1).RenderControl(__w)
        Me.WriteUTF8ResourceString(__w, 2821, 450, True)
        parameterContainer.Controls(2).RenderControl(__w)
        Me.WriteUTF8ResourceString(__w, 3271, 262, True)
        parameterContainer.Controls(3).RenderControl(__w)
        __w.Write(vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "                <tr>" & vbCrLf & "                    <td colspan=""2"">" & vbCrLf & "                        ")
        parameterContainer.Controls(4).RenderControl(__w)
        Me.WriteUTF8ResourceString(__w, 3533, 431, True)
        parameterContainer.Controls(5).RenderControl(__w)
        __w.Write(vbCrLf & "        <div id=""DivProductLogo"">" & vbCrLf & "            <img src=""../Img/")
        __w.Write(Global.AssemblyInfo.GetProductLogo())
        __w.Write(""" style=""height: 57px; padding-left: 7px;""" & vbCrLf & "                border=""0"" />" & vbCrLf & "        </div>" & vbCrLf & "        <div id=""DivHospitalInfo"">" & vbCrLf & "            ")
        parameterContainer.Controls(6).RenderControl(__w)
        __w.Write(vbCrLf & "            ")
        parameterContainer.Controls(7).RenderControl(__w)
        __w.Write(vbCrLf & "            ")
        parameterContainer.Controls(8).RenderControl(__w)
        __w.Write(vbCrLf & "        </div>" & vbCrLf & "        <div id=""DivPatientSearch"" style=""display: none;"">" & vbCrLf & "            ")
        parameterContainer.Controls(9).RenderControl(__w)
        Me.WriteUTF8ResourceString(__w, 3964, 1543, True)
        parameterContainer.Controls(10).RenderControl(__w)
        __w.Write(vbCrLf & "                ")
        parameterContainer.Controls(11).RenderControl(__w)
        __w.Write(vbCrLf & "                ")
        parameterContainer.Controls(12).RenderControl(__w)
        __w.Write(vbCrLf & "                ")
        parameterContainer.Controls(13).RenderControl(__w)
        __w.Write(vbCrLf & "                ")
        parameterContainer.Controls(14).RenderControl(__w)
        __w.Write(vbCrLf & "                ")
        parameterContainer.Controls(15).RenderControl(__w)
        __w.Write(vbCrLf & "            </ul>" & vbCrLf & "        </div>" & vbCrLf & "    </div>" & vbCrLf & "    <div id=""DivDashBoardInfo"" class=""LGShadow"">" & vbCrLf & "        ")
        parameterContainer.Controls(16).RenderControl(__w)
        Me.WriteUTF8ResourceString(__w, 5507, 579, True)
        parameterContainer.Controls(17).RenderControl(__w)
        __w.Write(vbCrLf & "    ")
        parameterContainer.Controls(18).RenderControl(__w)
        __w.Write(vbCrLf & "    <div id=""FooterDiv"" style=""width: 100%;"">" & vbCrLf & "        <p>" & vbCrLf & "            ")
        __w.Write(Global.AssemblyInfo.GetApplicationFooterNote())
        Me.WriteUTF8ResourceString(__w, 6086, 274, True)
        parameterContainer.Controls(19).RenderControl(__w)
        __w.Write(vbCrLf & "                </td>" & vbCrLf & "            </tr>" & vbCrLf & "        </table>" & vbCrLf & "    </div>" & vbCrLf & "    ")
        parameterContainer.Controls(20).RenderControl(__w)
        __w.Write(vbCrLf & "    ")
    End Sub

    <DebuggerNonUserCode()> _
    Private Sub __BuildControlTree(ByVal __ctrl As mrd_mrdmaster_master)
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6360, 41007, False))
        Dim __ctrl1 As ContentPlaceHolder = Me.__BuildControlMasterhead()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</head>" & vbCrLf & "<body id='FullPage' style=""overflow: hidden;"">" & vbCrLf & "    "))
        Dim __ctrl2 As HtmlForm = Me.__BuildControlform1()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <p>" & vbCrLf & "        &nbsp;" & vbCrLf & "    </p>" & vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
    End Sub

    <DebuggerNonUserCode()> _
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(mrd_mrdmaster_master.__stringResource, 0)
        Me.__BuildControlTree(Me)
    End Sub
End Class
End Namespace
