''' <summary>
''' Dialog asking whether to use a local or remote server: loading preselects Local, OK stores
''' "Local" or "Remote" in ServerType and closes with DialogResult.OK, while Cancel closes with
''' DialogResult.Cancel without touching ServerType, so callers should read ServerType only after an
''' OK result.
''' </summary>
Public Class FormServerType


    Private _serverType As String
    Public Property ServerType() As String
        Get
            Return _serverType
        End Get
        Set(ByVal value As String)
            _serverType = value
        End Set
    End Property
#Region " PAGE EVENTS "
    Private Sub CmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub CmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdOk.Click
        ' If neither option is checked, ServerType keeps its earlier value, which is Nothing when
        ' it was never set.
        If Me.RdCmdLocalServer.Checked Then
            Me.ServerType = "Local"
        ElseIf Me.RdCmdRemoteServer.Checked Then
            Me.ServerType = "Remote"
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
#End Region

    Private Sub FormServerType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.TM_logo_red
        ' Because Local is preselected, pressing OK without changing anything yields "Local".
        Me.RdCmdLocalServer.Checked = True
    End Sub
End Class
