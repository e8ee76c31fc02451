Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The MRD page over HTTP, as start.sh serves it, signed in as the seed's users.
Public Class PageTests

    <Fact>
    Public Sub SignInGuardsThePage()
        Dim browser As New Site()
        ' A new browser with no session is redirected by CheckSession to the sign-in page.
        browser.Get("/MRD/Default.aspx")
        Assert.Equal("/Login.aspx", browser.Path)
        ' A wrong password shows the sign-in page again, with its message.
        Assert.Contains("Invalid user name or password.", Site.SignIn("SUPERVISOR", "wrong").Html)
        ' The user name is compared in upper case, so a lower-case name signs in too.
        Dim signedIn As Site = Site.SignIn("supervisor", "super123")
        Assert.Equal("/MRD/Default.aspx", signedIn.Path)
        Assert.Contains("System Supervisor</span>", signedIn.Html)
    End Sub

    <Fact>
    Public Sub HeaderShowsHospitalOrGroupHospital()
        Dim html As String = Site.SignIn("CLERK", "clerk123").Html
        ' The hospital's name and address come from the hospital row while central_hospital is
        ' false.
        Assert.Contains(">City General Hospital</h1>", html)
        Assert.Contains(">12 Park Road, Ernakulam, Kerala 682011</h2>", html)
        Assert.Contains(">Medical Records</h1>", html)
        Assert.Contains("Records Clerk</span>", html)
        Assert.Contains("src=""../Img/ProductLogo.png""", html)
        Assert.Contains("MRD 1.0.0.0 Copyright", html)
        Assert.Contains(">No Doctors Selected</span>", html)
        ' Switches the shared database to the group-hospital header, and Finally switches it back.
        ' Tests run one at a time because of the CollectionBehavior attribute above.
        Site.Execute("UPDATE hospital SET central_hospital = true")
        Try
            html = Site.SignIn("CLERK", "clerk123").Html
        Finally
            Site.Execute("UPDATE hospital SET central_hospital = false")
        End Try
        Assert.Contains(">City Hospitals Group</h1>", html)
        Assert.Contains(">Group Office, MG Road, Kochi</h2>", html)
        Assert.Contains(">Dr. Anil Kumar</span>", html)
    End Sub

    <Fact>
    Public Sub DoctorListOffersEveryDoctorAndSelectAll()
        Dim html As String = Site.SignIn("CLERK", "clerk123").Html
        Assert.Contains("Select All Doctors", html)
        ' D01 is rendered with the Active class; the checks for D02 and D03 test only that they
        ' are present.
        Assert.Contains("<li data-docode=""D01"" data-docname=""Anil Kumar""><a href='#'  class='Active'  > Dr. Anil Kumar", html)
        Assert.Contains("data-docode=""D02""", html)
        Assert.Contains("data-docode=""D03""", html)
    End Sub

    <Fact>
    Public Sub ReportMenuAndToolbarFollowRights()
        Dim html As String = Site.SignIn("SUPERVISOR", "super123").Html
        Assert.Contains("<label>Registers</label>", html)
        Assert.Contains("<label>Statistics</label>", html)
        ' Report links open in the frmReports frame and carry the outlet, the user and the menu
        ' ids in the query.
        Assert.Contains("href='../MRD/Report.html?Ou=MR1&User=SUP&Nsubmenuid=101&Code=11&Submenuid=1&Module=MD' target='frmReports'", html)
        Assert.Contains("href='../MRD/Report.html?Doc=D01&Name=SUPERVISOR&Nsubmenuid=201&Code=21&Submenuid=2&Module=MD'", html)
        ' The toolbar link encodes each ampersand as an entity, where the menu link writes the
        ' query raw, and only 101 becomes a toolbar button.
        Assert.Contains("<a id=""tb101"" class=""ToolButton"" href=""../MRD/Report.html?Ou=MR1&amp;User=SUP", html)
        Assert.DoesNotContain("id=""tb102""", html)
        html = Site.SignIn("CLERK", "clerk123").Html
        Assert.Contains("Nsubmenuid=201", html)
        Assert.DoesNotContain("Nsubmenuid=102", html)
        html = Site.SignIn("NOMENU", "nomenu123").Html
        ' A user without report menus gets no selector, a no-rights message, a script that hides
        ' the selector image, and no toolbar buttons.
        Assert.DoesNotContain("id=""ctl00_divReportMenuSelector""", html)
        Assert.Contains("There is no menu available for you. You have no rights !<div>", html)
        Assert.Contains("$('#imgMenuSelector').hide();", html)
        Assert.DoesNotContain("class=""ToolButton""", html)
    End Sub

    <Fact>
    Public Sub LeftMenuHoldsMainMenusOnly()
        Dim html As String = Site.SignIn("SUPERVISOR", "super123").Html
        ' Cuts the page from the left menu container to its first closing section tag, so the
        ' checks below see only the left menu.
        Dim leftMenu As String = html.Substring(html.IndexOf("id=""ctl00_menuContainer"""))
        leftMenu = leftMenu.Substring(0, leftMenu.IndexOf("</section>"))
        Assert.Contains("<label class='GroupTitle' for='ac-1'>Registers</label>", leftMenu)
        ' Menu 102 is a dynamic report whose URL sits in data-url, and an external link gets the
        ' ExtUrl class.
        Assert.Contains("data-url='../MRD/Report.html?Form=DynReportForm&Ho=H01&Nsubmenuid=102&Code=12&Submenuid=1&Module=MD&Rtype=Dynamic' class='SMenu '>", leftMenu)
        Assert.Contains("class='SMenu ExtUrl'>Health Portal</div>", leftMenu)
        ' 101 stays out of the left menu, just as position MM leaves it out in DataRulesTests.
        Assert.DoesNotContain("Nsubmenuid=101", leftMenu)
    End Sub

    <Fact>
    Public Sub QuickLinksFollowTopMenuRights()
        Dim html As String = Site.SignIn("SUPERVISOR", "super123").Html
        ' The supervisor has all six quick links, each id carrying the ctl00_ prefix.
        For Each id As String In New String() {"liQuickView", "liChartOut", "liChartin", "liChartinlist", "liSearch", "liAdmission"}
            Assert.Contains("id=""ctl00_" & id & """", html)
        Next
        html = Site.SignIn("CLERK", "clerk123").Html
        Assert.Contains("id=""ctl00_liQuickView""", html)
        Assert.Contains("id=""ctl00_liChartOut""", html)
        ' The clerk has no menu rights for the later quick links, so they are left out and the
        ' rights notice stays hidden.
        Assert.DoesNotContain("id=""ctl00_liChartin""", html)
        Assert.DoesNotContain("$('#DivRights').show()", html)
        ' Removing the clerk's user_menu rows above 900 makes the page show the no-rights notice
        ' and hide patient search. Finally puts back rows 901 and 902.
        Site.Execute("DELETE FROM user_menu WHERE user_code = 'CLK' AND menu_id > 900")
        Try
            html = Site.SignIn("CLERK", "clerk123").Html
        Finally
            Site.Execute("INSERT INTO user_menu VALUES ('H01', 'CLK', 901), ('H01', 'CLK', 902)")
        End Try
        Assert.Contains("$('#DivRights').show();$('#PatientSearchDiv').hide();", html)
    End Sub

End Class
