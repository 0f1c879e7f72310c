Option Strict On
Option Explicit On 

Imports System.Web

Public Class WebForm1
	Inherits System.Web.UI.Page

#Region " Web Form Designer Generated Code "

	'This call is required by the Web Form Designer.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

	End Sub

	'NOTE: The following procedure is required by the Web Form Designer
	'It can be modified using the Web Form Designer.  
	'Do not modify it using the code editor.
	Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
		'CODEGEN: This method call is required by the Web Form Designer
		'Do not modify it using the code editor.
		InitializeComponent()
	End Sub

#End Region

	Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		'Put user code to initialize the page here
	End Sub

	Private Sub butGeneralError_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butGeneralError.Click
		' A plain Exception carries no HTTP code, so ASP.NET reports it as status 500.
		Throw New Exception("This is a general error")
	End Sub

	Private Sub butServerError_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butServerError.Click
		Throw New HttpException(500, "This is a server error.")
	End Sub

	Private Sub butAuthorizationError_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAuthorizationError.Click
		' The 401 becomes the response status and picks the error page mapped to that code.
		Throw New HttpException(401, "This is an authorization error")
	End Sub

	Private Sub butBadLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butBadLink.Click
		' Resolved against this page's folder; the 404 arises on the browser's next request, not
		' in this page.
		Response.Redirect("badlink.htm")
	End Sub
End Class
