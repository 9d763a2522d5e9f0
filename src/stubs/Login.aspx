<%@ Page Language="VB" %>
<%-- Stand-in for the hospital system's sign-in, which is not part of this project. It checks no
     password: it puts UserCode, HoCode, UserName (and LbCode when given) into the session and goes
     back to ReturnUrl. --%>
<script runat="server">
    Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs)
        If String.IsNullOrEmpty(Request("UserCode")) Then Return
        Session("UserCode") = Request("UserCode")
        Session("HoCode") = Request("HoCode")
        Session("UserName") = Request("UserName")
        If Not String.IsNullOrEmpty(Request("LbCode")) Then Session("LbCode") = Request("LbCode")
        Response.Redirect(If(String.IsNullOrEmpty(Request("ReturnUrl")), "~/LabResult/SampleCollectionHome.aspx", Request("ReturnUrl")))
    End Sub
</script>
<!DOCTYPE html>
<html>
<head><title>Sign in</title></head>
<body>
    <form method="get" action="Login.aspx">
        <input type="hidden" name="ReturnUrl" value="<%= HttpUtility.HtmlAttributeEncode(Request("ReturnUrl")) %>" />
        User code <input type="text" name="UserCode" />
        Hospital <input type="text" name="HoCode" />
        User name <input type="text" name="UserName" />
        Lab outlet <input type="text" name="LbCode" />
        <input type="submit" value="Sign in" />
    </form>
</body>
</html>
