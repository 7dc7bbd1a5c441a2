' Stand-in for the time service that TimeService.ServerTime in src/ calls: the real service is
' another program, not in this repository. Every answer is read from this machine's clock at the call.
<WebService(Namespace:="http://services.pelsania.com")>
Public Class ServerTime
    Inherits WebService

    Private Shared ReadOnly Epoch As New DateTime(1970, 1, 1)

    <WebMethod()> Public Function GetUTC() As String
        Return AsText(DateTime.UtcNow)
    End Function

    <WebMethod()> Public Function GetUTCSerial() As Double
        Return DateTime.UtcNow.ToOADate()
    End Function

    <WebMethod()> Public Function GetUTCInt() As Integer
        Return SecondsSinceEpoch(DateTime.UtcNow)
    End Function

    <WebMethod()> Public Function GetUTCDts() As String
        Return AsStamp(DateTime.UtcNow)
    End Function

    <WebMethod()> Public Function GetLocal() As String
        Return AsText(DateTime.Now)
    End Function

    <WebMethod()> Public Function GetLocalSerial() As Double
        Return DateTime.Now.ToOADate()
    End Function

    <WebMethod()> Public Function GetLocalInt() As Integer
        Return SecondsSinceEpoch(DateTime.Now)
    End Function

    <WebMethod()> Public Function GetLocalDts() As String
        Return AsStamp(DateTime.Now)
    End Function

    Private Shared Function AsText(ByVal moment As DateTime) As String
        Return moment.ToString("yyyy-MM-dd HH:mm:ss")
    End Function

    ''' <summary>Whole seconds since 1970-01-01 00:00 of the same clock as the moment.</summary>
    Private Shared Function SecondsSinceEpoch(ByVal moment As DateTime) As Integer
        Return CInt((moment.Ticks - Epoch.Ticks) \ TimeSpan.TicksPerSecond)
    End Function

    Private Shared Function AsStamp(ByVal moment As DateTime) As String
        Return moment.ToString("yyyyMMddHHmmss")
    End Function
End Class
