Imports System.ComponentModel
Imports System.ServiceProcess

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Public Class Service1
    Inherits System.ServiceProcess.ServiceBase
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ' The main entry point for the process
    <MTAThread()>
    <System.Diagnostics.DebuggerNonUserCode()>
    Shared Sub Main()
        Dim servicesToRun() As System.ServiceProcess.ServiceBase

        ' This process hosts only this one service.
        servicesToRun = New System.ServiceProcess.ServiceBase() {New Service1}

        System.ServiceProcess.ServiceBase.Run(servicesToRun)

    End Sub

    ''' <summary>
    ''' Timers start before TLS 1.2 is set. The first stats post is about 12 hours away, so the
    ''' protocol is in place before any HTTPS call.
    ''' </summary>
    Protected Overrides Sub OnStart(ByVal args() As String)
        Load_Tasks()
        Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12
    End Sub

    Protected Overrides Sub OnStop()
        ' Logged first so the closing line is written before Common is disposed.
        ServiceLog_Debug("Closing BridaRia")
        Common.Dispose()
    End Sub

    ' UserService overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Component Designer
    ' It can be modified using the Component Designer.  Do not modify it
    ' using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Me.ServiceName = "Zentaza_Service"
    End Sub
End Class
