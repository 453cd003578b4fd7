Option Strict On
Imports System.IO
Imports System.Net

Partial Public Class frmQuote

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

	Private Sub btnMonitor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMonitor.Click
		' The caption doubles as the on/off state, so it must match the "Monitor" text set in the
		' designer.
		If btnMonitor.Text = "Monitor" Then
			Timer.Enabled = True
			btnMonitor.Text = "Stop"
		Else
			Timer.Enabled = False
			btnMonitor.Text = "Monitor"
			lblResult.Text = "Monitor is OFF"
		End If
	End Sub

	Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick
		Dim strQuoteServerUrl As String
		Dim strExtraParams As String
		Dim url As String
		Dim request As WebRequest
		Dim response As WebResponse = Nothing
		Dim sr As StreamReader
		Dim result As String

		strQuoteServerUrl = "http://quote.yahoo.com/d/quotes.csv?s="
		strExtraParams = "&f=nl"

		url = strQuoteServerUrl & txtSymbol.Text.Trim & strExtraParams

		Try
			request = WebRequest.Create(url)
			' GetResponse blocks the UI thread, so a slow reply stalls the form.
			response = request.GetResponse
			sr = New StreamReader(response.GetResponseStream)
			result = sr.ReadToEnd
			sr.Close()

			'Replace <b> and </b> with spaces
			result = result.Replace("<b>", " ")
			result = result.Replace("</b>", " ")
			'Remove double quotes
			result = result.Replace(ControlChars.Quote, "")
			'Replace comma with a colon
			result = result.Replace(",", " : ")

			' For example, "ABC Inc",12.5 becomes ABC Inc : 12.5.
			lblResult.Text = result
		Catch ex As Exception
			' Any failure lands here; the timer stays on, so the next tick retries.
			lblResult.Text = "Quote not available"
			' An error status throws with its response, which holds the connection like any other.
			If response Is Nothing AndAlso TypeOf ex Is WebException Then response = CType(ex, WebException).Response
		Finally
			If response IsNot Nothing Then response.Close()
		End Try
	End Sub

	Private Sub txtSymbol_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSymbol.TextChanged
		Timer.Enabled = False
		btnMonitor.Text = "Monitor"
		lblResult.Text = "Monitor is OFF"
	End Sub
End Class
