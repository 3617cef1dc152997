' Stand-in for the time web service that the client calls through src/TimeService/ServerTime.vb.
' The real service is another program, not to be had; this one answers the same eight methods
' from this server's clock at the moment of each call.
Option Strict On
Option Explicit On

<WebService([Namespace]:="http://services.sample.example"), _
 WebServiceBinding(Name:="ServerTimeSoap", [Namespace]:="http://services.sample.example")> _
Public Class ServerTime
    Inherits WebService

    Private Shared ReadOnly UnixEpoch As New DateTime(1970, 1, 1)

    <WebMethod()> Public Function GetUTC() As String
        Return DateTime.UtcNow.ToString()
    End Function

    <WebMethod()> Public Function GetLocal() As String
        Return DateTime.Now.ToString()
    End Function

    <WebMethod()> Public Function GetUTCSerial() As Double
        Return DateTime.UtcNow.ToOADate()
    End Function

    <WebMethod()> Public Function GetLocalSerial() As Double
        Return DateTime.Now.ToOADate()
    End Function

    <WebMethod()> Public Function GetUTCInt() As Integer
        Return SecondsSinceEpoch(DateTime.UtcNow)
    End Function

    <WebMethod()> Public Function GetLocalInt() As Integer
        Return SecondsSinceEpoch(DateTime.Now)
    End Function

    <WebMethod()> Public Function GetUTCDts() As String
        Return DateTime.UtcNow.ToString("yyyyMMddHHmmss")
    End Function

    <WebMethod()> Public Function GetLocalDts() As String
        Return DateTime.Now.ToString("yyyyMMddHHmmss")
    End Function

    ''' <summary>Whole seconds from 1 January 1970 00:00 to the given time of the same clock.</summary>
    Private Shared Function SecondsSinceEpoch(ByVal time As DateTime) As Integer
        Return CInt((time.Ticks - UnixEpoch.Ticks) \ TimeSpan.TicksPerSecond)
    End Function
End Class
