''' <summary>
''' Runs the site with start.sh, as a user does, and reads where each answer sends the browser.
''' </summary>
Public Class Site
	Implements IDisposable

	Private ReadOnly Server As Process
	''' <summary>
	''' Redirects are not followed, so each test sees the 302 answer itself and can read its
	''' Location header.
	''' </summary>
	Public ReadOnly Client As New HttpClient(New HttpClientHandler With {.AllowAutoRedirect = False}) With {.BaseAddress = New Uri("http://127.0.0.1:8080/")}

	Public Sub New()
		Server = Process.Start(IO.Path.Combine(AppContext.BaseDirectory, "../../../../start.sh"))
		' This polls up to 60 times with 500 ms pauses, so the site gets about 30 seconds to
		' start.
		For i = 1 To 60
			Try
				' A failed request surfaces through Result as an AggregateException, which is
				' swallowed so the loop retries.
				If Client.GetAsync("WebForm1.aspx").Result.IsSuccessStatusCode Then Return
			Catch ex As AggregateException
			End Try
			Threading.Thread.Sleep(500)
		Next
		' The started process is stopped before throwing, so a failed start leaves nothing
		' running.
		Dispose()
		Throw New TimeoutException("The site did not answer at http://127.0.0.1:8080/WebForm1.aspx")
	End Sub

	Public Sub Dispose() Implements IDisposable.Dispose
		' Kill(True) also ends the processes that start.sh started.
		Server.Kill(True)
		Server.WaitForExit()
	End Sub
End Class

Public Class ErrorPageTests
	Implements IClassFixture(Of Site)

	Private ReadOnly Client As HttpClient

	''' <summary>
	''' As a class fixture, one Site is shared by every test here, so the site starts once.
	''' </summary>
	Public Sub New(site As Site)
		Client = site.Client
	End Sub

	<Fact>
	Public Sub PageShowsTheFourButtons()
		Dim answer = Client.GetAsync("WebForm1.aspx").Result
		Dim html = answer.Content.ReadAsStringAsync().Result
		Assert.Equal(200, CInt(answer.StatusCode))
		For Each id In {"butGeneralError", "butServerError", "butAuthorizationError", "butBadLink"}
			Assert.Matches("<input type=""submit"" name=""" & id & """", html)
		Next
	End Sub

	' Mono's Page wraps the 401 in a 500 HttpUnhandledException, so this host picks the default page for it.
	<Theory>
	<InlineData("butGeneralError", "/ErrorPage.htm?aspxerrorpath=/WebForm1.aspx")>
	<InlineData("butServerError", "/ErrorPage.htm?aspxerrorpath=/WebForm1.aspx")>
	<InlineData("butAuthorizationError", "/ErrorPage.htm?aspxerrorpath=/WebForm1.aspx")>
	<InlineData("butBadLink", "/badlink.htm")>
	Public Sub ButtonSendsBrowserTo(button As String, location As String)
		Dim html = Client.GetStringAsync("WebForm1.aspx").Result
		' The clicked button is identified by its name being posted; its value is irrelevant.
		Dim fields As New Dictionary(Of String, String) From {{button, "x"}}
		' The hidden fields from a fresh GET are copied so the post carries the page's state.
		For Each hidden As Match In Regex.Matches(html, "<input type=""hidden"" name=""(\w+)"" id=""\w+"" value=""([^""]*)""")
			fields(hidden.Groups(1).Value) = hidden.Groups(2).Value
		Next
		Dim answer = Client.PostAsync("WebForm1.aspx", New FormUrlEncodedContent(fields)).Result
		Assert.Equal(302, CInt(answer.StatusCode))
		Assert.Equal(location, answer.Headers.Location.OriginalString)
	End Sub

	<Fact>
	Public Sub MissingPageSendsBrowserToThe404Page()
		' With redirects off, Location comes from the first answer.
		Dim answer = Client.GetAsync("badlink.htm").Result
		Assert.Equal("/Error404.htm?aspxerrorpath=/badlink.htm", answer.Headers.Location.OriginalString)
	End Sub
End Class
