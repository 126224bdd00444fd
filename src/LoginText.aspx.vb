' Fills a login information page from web service proxies and sends the user on to the login page.
' On every load it stores a theme name in session state and, on the first request only, points the
' stylesheet link at that theme. It then loads three heading labels from one header query. The
' second and third heading texts are passed as keys to two more queries that fill the two grids.
Imports System.Web.Services
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls
Imports System.Web.UI
Imports System.Text
Imports AdDataAccessComponent

Public Class LoginText
    Inherits System.Web.UI.Page

    Protected WithEvents dynamicStyleSheet As Global.System.Web.UI.HtmlControls.HtmlLink
    Protected WithEvents Head1 As Global.System.Web.UI.HtmlControls.HtmlHead
    Protected WithEvents vldSummary As Global.System.Web.UI.WebControls.ValidationSummary
    Protected WithEvents uxlblHeading As Global.System.Web.UI.WebControls.Label
    Protected WithEvents uxlblHeading1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents uxSubGrid1 As Global.System.Web.UI.WebControls.GridView
    Protected WithEvents uxlblHeading2 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents uxSubGrid2 As Global.System.Web.UI.WebControls.GridView
    Protected WithEvents uxbtnLogin As Global.System.Web.UI.WebControls.Button
    Protected WithEvents uxMessageInfo As Global.System.Web.UI.WebControls.Label
    Protected WithEvents uxSecureInfo As Global.System.Web.UI.WebControls.Label
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim proxy As New MelleLio.WsHelpDesk.Proxy.AuthenticationClient 'Using Proxy
        Dim ThemeDataSet As DataSet = proxy.getThemeDetails()
        ' The session theme is replaced only when the service returns a row, so otherwise any
        ' value already in the session stays.
        If (ThemeDataSet.Tables.Count > 0 AndAlso ThemeDataSet.Tables(0).Rows.Count > 0) Then
            Session("Theme") = ThemeDataSet.Tables(0).Rows(0)("ThemeName").ToString()
        End If

        If Not IsPostBack Then
            ' A missing session entry gives Nothing, which counts as empty here and selects the
            ' default blue stylesheet; a ThemeName of "style_x" gives
            ' App_Themes/bank_theme1/NewCSS/css/style_x.css.
            If Not String.IsNullOrEmpty(CStr(Session("Theme"))) Then
                dynamicStyleSheet.Href = "App_Themes/bank_theme1/NewCSS/css/" + Session("Theme").ToString() + ".css"
            Else
                dynamicStyleSheet.Href = "App_Themes/bank_theme1/NewCSS/css/style_IBL_blue.css"
            End If
        End If

        'Label Builder
        Dim stbHeader, stbHeader1, stbHeader2 As New StringBuilder
        Dim DA As New AdDataAccessOptions
        Dim DA1 As New AdDataAccessOptions
        Dim DA2 As New AdDataAccessOptions
        Dim requestProxy As New MelleLio.WsHelpDesk.Proxy.RequestClient 'Using Proxy

        Dim ds1 As DataSet
        Dim dsSubGrid1, dsSubGrid2 As DataSet

        'Assign Values to header text(or) Bind Data  
        ds1 = requestProxy.GetloginHeaderText1("0", String.Empty)

        ' Column 1 of the first three rows gives the main, first and second headings, in that row
        ' order.
        If ds1.Tables(0).Rows.Count > 0 Then
            uxlblHeading.Text = ds1.Tables(0).Rows(0)(1).ToString
            uxlblHeading1.Text = ds1.Tables(0).Rows(1)(1).ToString()
            uxlblHeading2.Text = ds1.Tables(0).Rows(2)(1).ToString()
        End If

        ' Must run after the headings are set, because the first heading's text is the key for
        ' this query.
        dsSubGrid1 = requestProxy.GetloginHeaderText1("1", uxlblHeading1.Text)
        ' The grid is bound only when rows come back, so an empty result leaves it unbound.
        If dsSubGrid1.Tables(0).Rows.Count > 0 Then
            uxSubGrid1.DataSource = dsSubGrid1.Tables(0)
            uxSubGrid1.DataBind()
        End If
        dsSubGrid2 = requestProxy.GetloginHeaderText1("2", uxlblHeading2.Text)
        If dsSubGrid2.Tables(0).Rows.Count > 0 Then
            uxSubGrid2.DataSource = dsSubGrid2.Tables(0)
            uxSubGrid2.DataBind()
        End If

    End Sub

    Protected Sub uxbtnLogin_Click(sender As Object, e As EventArgs) Handles uxbtnLogin.Click
        ' The tilde resolves against the application root.
        Response.Redirect("~/login.aspx")
    End Sub
End Class
