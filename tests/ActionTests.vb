Imports System.Collections.Generic
Imports System.IO
Imports Xunit

' The MRD page's actions over HTTP: the doctor list's Ok, choosing an outlet, the loaded flag, errors, keep-alive.
Public Class ActionTests

    <Fact>
    Public Sub ChangeDoctorPostsTheTickedCodesAndSelectsEveryDoctor()
        Dim browser As Site = Site.SignIn("CLERK", "clerk123")
        ' Setting __EVENTTARGET fires the button's server click, and the hidden field carries the
        ' ticked doctor codes, separated by commas.
        Dim html As String = browser.Post(New Dictionary(Of String, String) From {{"__EVENTTARGET", "ctl00$btnChangeDoctor"}, {"ctl00$hdnDocCodeTemp", "D01,D02"}})
        Assert.Contains(">Selected Doctor&#39;s</span>", html)
        ' D03 was not ticked, so its link has no Active class, yet the hidden field comes back
        ' holding every code.
        Assert.Contains("<li data-docode=""D03"" data-docname=""Charles Joseph""><a href='#'  >", html)
        Assert.Contains("id=""ctl00_hdnDocCodeTemp"" type=""hidden"" value=""D01,D02,D03""", html)
        html = browser.Post(New Dictionary(Of String, String) From {{"__EVENTTARGET", "ctl00$btnChangeDoctor"}, {"ctl00$hdnDocCodeTemp", "D02"}})
        ' With one code ticked, the label shows that doctor's name instead of the plural heading.
        Assert.Contains(">Dr. Beena Thomas</span>", html)
    End Sub

    <Fact>
    Public Sub ChosenOutletIsShownAndAnInvalidOneAskedAgain()
        ' The start-up script that opens the outlet dialog; the page emits it while no valid
        ' outlet is stored.
        Const Ask As String = "$(document).ready(function() {   ChangeNSOutlet();});"
        Dim browser As Site = Site.SignIn("CLERK", "clerk123")
        Assert.Contains(Ask, browser.Html)
        Assert.Contains("<option value=""MR1"">Main Records Room</option>", browser.Html)
        ' The clerk may work only in MR1, so MR2 is not offered.
        Assert.DoesNotContain("value=""MR2""", browser.Html)
        ' The handler stores Outlet in Session(MRDOutletCode) and ignores the extra hidden fields
        ' that Post copies from the page.
        browser.Post(New Dictionary(Of String, String) From {{"Outlet", "MR1"}}, "/MRD/MRDSession.ashx")
        Dim html As String = browser.Get("/MRD/Default.aspx")
        Assert.Contains(">Main Records Room</span>", html)
        Assert.DoesNotContain(Ask, html)
        ' PH1 is not one of the clerk's outlets, so the reload falls back to Select An Outlet and
        ' asks again.
        browser.Post(New Dictionary(Of String, String) From {{"Outlet", "PH1"}}, "/MRD/MRDSession.ashx")
        html = browser.Get("/MRD/Default.aspx")
        Assert.Contains(">Select An Outlet</span>", html)
        Assert.Contains(Ask, html)
    End Sub

    <Fact>
    Public Sub UserWithoutOutletsGetsNoQuickLinks()
        Dim html As String = Site.SignIn("NOMENU", "nomenu123").Html
        Assert.DoesNotContain("ChangeNSOutlet();});", html)
        Assert.DoesNotContain("$('#DivRights').show()", html)
    End Sub

    <Fact>
    Public Sub LoadedFlagPostsAsync()
        Dim browser As Site = Site.SignIn("CLERK", "clerk123")
        Dim html As String = browser.Post(New Dictionary(Of String, String) From {{"__EVENTTARGET", "ctl00$hidLoad"}, {"__ASYNCPOST", "true"},
            {"ctl00$ScriptManager_Master1", "ctl00$Updatepanel_Master1|ctl00$hidLoad"}})
        ' An async postback answers in the ASP.NET AJAX delta format, whose pipe-separated
        ' segments include one for each refreshed update panel.
        Assert.Contains("|updatePanel|ctl00_Updatepanel_Master1|", html)
    End Sub

    <Fact>
    Public Sub FailingDataCallIsLoggedAndShown()
        Dim log As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "src", "App_Data", "MRD.log")
        ' Renaming the table makes the menu query fail. Finally restores it even when sign-in
        ' throws, because later tests share the database.
        Site.Execute("ALTER TABLE menu RENAME TO menu_away")
        Dim html As String
        Try
            html = Site.SignIn("SUPERVISOR", "super123").Html
        Finally
            Site.Execute("ALTER TABLE menu_away RENAME TO menu")
        End Try
        Assert.Contains("ShowError('Error','Failed to load menu.');", html)
        ' 42P01 is the PostgreSQL code for an undefined table, and the log line names the failing
        ' method.
        Assert.Contains("Method : LoadMenu , Exception: 42P01: relation ""menu"" does not exist", File.ReadAllText(log))
    End Sub

    <Fact>
    Public Sub AlertsPingTheSessionEveryInterval()
        Dim browser As Site = Site.SignIn("CLERK", "clerk123")
        ' The interval of 10 minutes becomes 10 * 60000 milliseconds.
        Assert.Contains("setInterval(function () { $.get('/MRD/MRDSession.ashx', { Ping: 'MD' }); }, 10 * 60000);", browser.Html)
        ' The handler answers OK to any request and does not read the Ping value.
        Assert.Equal("OK", browser.Get("/MRD/MRDSession.ashx?Ping=MD"))
    End Sub

End Class
