Imports System.Linq
Imports System.Web
Imports System.Web.SessionState
Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain
Imports Xunit

' The data rules that the MRD page rests on, through the BLLs against the seeded database (db/).
Public Class DataRulesTests

    ''' <summary>
    ''' Joins one column of every row with commas. Column lookup by name ignores case, which lets
    ''' MenuId or OU_CODE find the lower-case names that PostgreSQL gives unquoted columns and
    ''' aliases.
    ''' </summary>
    Private Shared Function Codes(ByVal dt As DataTable, ByVal column As String) As String
        Return String.Join(",", dt.Rows.Cast(Of DataRow).Select(Function(r) r(column).ToString()))
    End Function

    <Fact>
    Public Sub CriteriaTakeEqualsAndLike()
        Dim criteria As New Criteria()
        ' An = term matches the code exactly, giving a single doctor whose stored name is in upper
        ' case.
        criteria.Add("DoCode", "=", "D02", "")
        Assert.Equal("BEENA THOMAS", New DoctorBLL().RetrieveDoctor(criteria).Single().DocName)
        criteria.Clear()
        ' LIKE with D0% matches all three seeded doctors.
        criteria.Add("DoCode", "like", "D0%", "")
        Assert.Equal(3, New DoctorBLL().RetrieveDoctor(criteria).Count)
        criteria.Clear()
        ' A comma list is not split: LIKE takes D01,D02 as one literal pattern, which no code
        ' matches.
        criteria.Add("DoCode", "like", "D01,D02", "")
        Assert.Empty(New DoctorBLL().RetrieveDoctor(criteria))
    End Sub

    <Fact>
    Public Sub MenusFollowRightsTypePositionAndOrder()
        Dim menus As New MenuBLL()
        Assert.Equal("101,102,103,201,202", Codes(menus.GetUserMenuData("H01", "SUP", "SUPERVISOR", "MD", "R", ""), "MenuId"))
        ' Position MM keeps 102 onward but drops 101, whose position differs.
        Assert.Equal("102,103,201,202", Codes(menus.GetUserMenuData("H01", "SUP", "SUPERVISOR", "MD", "R", "MM"), "MenuId"))
        ' Type S at position TM gives six unique ids, in the query's group and order sequence
        ' rather than alphabetically.
        Assert.Equal("DB,CO,CI,CL,ICD,AL", Codes(menus.GetUserMenuData("H01", "SUP", "SUPERVISOR", "MD", "S", "TM"), "CMENU_UNIQUEID"))
        Assert.Equal("101,201", Codes(menus.GetUserMenuData("H01", "CLK", "CLERK", "MD", "R", ""), "MenuId"))
        Assert.Equal(0, menus.GetUserMenuData("H01", "NOM", "NOMENU", "MD", "R", "").Rows.Count)
        ' Rights are kept per hospital, so the supervisor's rights in H01 give nothing in H02.
        Assert.Equal(0, menus.GetUserMenuData("H02", "SUP", "SUPERVISOR", "MD", "R", "").Rows.Count)
    End Sub

    <Fact>
    Public Sub OutletsByScopeAndCode()
        Dim mrd As New MRDBLL()
        mrd.CheckVerifyRights("H01", "CLK", "MD", "MRDVF") ' reads the connection string before a web context stands
        ' GetMRDOutlets reads Session(UserCode) through HttpContext.Current, so a bare context
        ' with an in-process session is built by hand.
        HttpContext.Current = New HttpContext(New HttpRequest("", "http://localhost/", ""), New HttpResponse(Nothing))
        SessionStateUtility.AddHttpSessionStateToContext(HttpContext.Current, New HttpSessionStateContainer("s", New SessionStateItemCollection(),
            New HttpStaticObjectsCollection(), 20, True, HttpCookieMode.UseUri, SessionStateMode.InProc, False))
        HttpContext.Current.Session("UserCode") = "CLK"
        ' Any scope but C keeps only the user's outlets, and the clerk's only outlet is MR1.
        Assert.Equal("MR1", Codes(mrd.GetMRDOutlets("", "M", "MD", ""), "OU_CODE"))
        ' A code outside the user's outlets narrows the result to nothing.
        Assert.Equal(0, mrd.GetMRDOutlets("", "M", "MD", "MR2").Rows.Count)
        ' Scope C skips the user check and returns every type M outlet of MD.
        Assert.Equal("MR1,MR2", Codes(mrd.GetMRDOutlets("C", "M", "MD", ""), "OU_CODE"))
        Assert.Equal("OP Records Desk", Codes(mrd.GetMRDOutlets("C", "M", "MD", "MR2"), "OUC_DESC"))
        ' PH1 fails the type or module test, so even scope C finds nothing.
        Assert.Equal(0, mrd.GetMRDOutlets("C", "M", "MD", "PH1").Rows.Count)
        HttpContext.Current.Session("UserCode") = "NOM"
        Assert.Equal(0, mrd.GetMRDOutlets("", "M", "MD", "").Rows.Count)
        ' Cleared so the hand-made context does not leak into later tests.
        HttpContext.Current = Nothing
    End Sub

    <Fact>
    Public Sub VerifyRightIsYesOnlyWithTheRight()
        Assert.Equal("Y", New MRDBLL().CheckVerifyRights("H01", "CLK", "MD", "MRDVF"))
        Assert.Equal("N", New MRDBLL().CheckVerifyRights("H01", "NOM", "MD", "MRDVF"))
    End Sub

    <Fact>
    Public Sub SignInLookUpNeedsTheRightPassword()
        Dim users As New UserProfileBLL()
        ' The name matches in any case through upper(), and ItemArray follows the column order of
        ' the SELECT.
        Dim row As DataRow = users.ValidateUser("clerk", "clerk123").Rows(0)
        Assert.Equal("CLK|CLERK|Mary John|Records Clerk|H01|D02|MR1", String.Join("|", row.ItemArray))
        ' A real user name with another user's password gets no row.
        Assert.Equal(0, users.ValidateUser("CLERK", "super123").Rows.Count)
    End Sub

    <Fact>
    Public Sub GroupHospitalRowKeepsMissingAddressLinesNull()
        Dim criteria As New Criteria()
        criteria.Add("MH_Code", "=", "H01", "")
        Dim row As DataRow = New MultiHospitalBLL().RetrieveAsDt(criteria).Rows(0)
        Assert.Equal("City Hospitals Group", row("MultiHospitalName"))
        ' The DataTable keeps the NULL as DBNull rather than an empty string.
        Assert.True(IsDBNull(row("MultiAddress2")))
        Assert.Equal("Kochi", row("MultiAddress4"))
    End Sub

End Class
