Imports System.Web.UI

Public Class frmTime
  Inherits Page
  Public CodeVersion As String = "v1.00.00"

#Region " Web Form Designer Generated Code "

  '  Web method calls are synchronous

  '  This call is required by the Web Form Designer.
  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

  End Sub

  Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
    'CODEGEN: This method call is required by the Web Form Designer
    'Do not modify it using the code editor.
    InitializeComponent()
  End Sub

#End Region

  Private Sub btnGetTime_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGetTime.Click
    ' One proxy serves all eight calls, each a separate blocking round trip. The values
    ' therefore come from slightly different moments, and a failed call leaves the later boxes
    ' unfilled.
    Dim newWS As New TimeService.ServerTime

    txtTimeUTC.Text = newWS.GetUTC
    txtTimeLocal.Text = newWS.GetLocal
    ' CStr formats with the current thread culture.
    txtSerialUTC.Text = CStr(newWS.GetUTCSerial)
    txtSerialLocal.Text = CStr(newWS.GetLocalSerial)
    txtIntUTC.Text = CStr(newWS.GetUTCInt)
    txtIntLocal.Text = CStr(newWS.GetLocalInt)
    txtDTSUTC.Text = newWS.GetUTCDts
    txtDTSLocal.Text = newWS.GetLocalDts
  End Sub
End Class
