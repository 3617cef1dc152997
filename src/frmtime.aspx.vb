Option Strict On
Option Explicit On 

Public Class frmTime
    Inherits System.Web.UI.Page

    'Functional Summary
    'Used to demonstrate an Interfacing with a WebService
    'Displays both UTC and Local times in several formats

    Public CodeVersion As String = "v1.00.00" 'Helps in id'ing the version of the code being run

#Region " Web Form Designer Generated Code "

    'This call is required by the Web Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub
    Protected WithEvents txtTimeUTC As System.Web.UI.WebControls.TextBox
    Protected WithEvents txtTimeLocal As System.Web.UI.WebControls.TextBox
    Protected WithEvents txtSerialUTC As System.Web.UI.WebControls.TextBox
    Protected WithEvents txtSerialLocal As System.Web.UI.WebControls.TextBox
    Protected WithEvents txtDTSLocal As System.Web.UI.WebControls.TextBox
    Protected WithEvents txtIntUTC As System.Web.UI.WebControls.TextBox
    Protected WithEvents txtDTSUTC As System.Web.UI.WebControls.TextBox
    Protected WithEvents txtIntLocal As System.Web.UI.WebControls.TextBox
    Protected WithEvents btnGetTime As System.Web.UI.WebControls.Button

    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: This method call is required by the Web Form Designer
        'Do not modify it using the code editor.
        InitializeComponent()
    End Sub

#End Region
    ''' <summary>
    ''' Each line below is a separate SOAP round trip, so the eight values are read at slightly
    ''' different moments and need not describe the same instant. An exception from any call
    ''' propagates out of this handler.
    ''' </summary>
    Private Sub btnGetTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetTime.Click
        Dim TimeSvc As TimeService.ServerTime = New TimeService.ServerTime

        txtTimeUTC.Text = TimeSvc.GetUTC
        txtTimeLocal.Text = TimeSvc.GetLocal
        ' Option Strict On forbids implicit Double or Integer to String conversion, hence CStr,
        ' which formats using the current culture.
        txtSerialUTC.Text = CStr(TimeSvc.GetUTCSerial)
        txtSerialLocal.Text = CStr(TimeSvc.GetLocalSerial)
        txtIntUTC.Text = CStr(TimeSvc.GetUTCInt)
        txtIntLocal.Text = CStr(TimeSvc.GetLocalInt)
        txtDTSUTC.Text = TimeSvc.GetUTCDts
        txtDTSLocal.Text = TimeSvc.GetLocalDts

    End Sub
End Class
