' A dialog that edits one TMServer's name, address, port, two chat colours and welcome-message
' choice. The Load handler copies the server's values into the controls. The OK handler checks the
' name and writes the values back into the same object, then closes with DialogResult.OK; Cancel
' closes without writing anything. The checkbox and radio-button handlers enable each message
' control only while its option applies. Callers assign RemoteServer before showing the form;
' otherwise the form uses the empty server the constructor creates.
Imports NETXP.Controls
Imports NETXP.Library
Imports TMXmlRpcLib
Imports System.IO

Public Class frmRemoteServer
    ''' <summary>
    ''' OK sets properties on this object rather than replacing it, so a caller holding the same
    ''' reference sees the edits.
    ''' </summary>
    Private _remoteServer As TMServer

    Public Property RemoteServer() As TMServer
        Get
            Return _remoteServer
        End Get
        Set(ByVal value As TMServer)
            _remoteServer = value
        End Set
    End Property

    Public Sub New()
        Me.InitializeComponent()
        ' This default gives Load an object to read; a server assigned after construction but
        ' before Show replaces it.
        Me.RemoteServer = New TMServer
    End Sub

    Private Sub frmRemoteServer_Load(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                                Handles MyBase.Load

        Me.Icon = My.Resources.TM_logo_red
        Me.BackgroundImage = My.Resources.back_2

        For Each tab1 As TabPage In TabControl.TabPages
            tab1.BackgroundImage = My.Resources.back
        Next

        Dim LocalIcon As Icon

        LocalIcon = GetIcon(applicationReference.Location)

        CmdManiaLinkMsgFileSearch.Image = LocalIcon.ToBitmap()


        Me.TxtServerName.Text = RemoteServer.Name
        Me.TxtRemoteUrl.Text = RemoteServer.RemoteUrl
        Me.TxtRemotePort.Text = RemoteServer.RemotePort

        ' MessageColor is read as "$" followed by one character per channel: characters 1, 2 and 3
        ' give red, green and blue through FromBase16, with alpha fixed at 255. A string shorter
        ' than four characters makes Substring throw.
        Me.ColorButtonChatMessage.CenterColor = Color.FromArgb(255, FromBase16(RemoteServer.MessageColor.Substring(1, 1)), FromBase16(RemoteServer.MessageColor.Substring(2, 1)), FromBase16(RemoteServer.MessageColor.Substring(3, 1)))
        Me.ColorButtonChatMessage2.CenterColor = Color.FromArgb(255, FromBase16(RemoteServer.MessageColor2.Substring(1, 1)), FromBase16(RemoteServer.MessageColor2.Substring(2, 1)), FromBase16(RemoteServer.MessageColor2.Substring(3, 1)))

        Me.CheckUseWelcomeMsg.Checked = RemoteServer.UseCustomWelcomeMessage

        ' The stored string decides which radio is selected: "default" picks the default message,
        ' a path to an existing file picks the Manialink file, and any other text goes into the
        ' custom text box.
        If RemoteServer.UseCustomWelcomeMessage Then
            If RemoteServer.CustomWelcomeMessage = "default" Then
                Me.RdBtn_DefWelcomeMsg.Checked = True
            ElseIf IO.File.Exists(RemoteServer.CustomWelcomeMessage) Then
                Me.LabelManiaLinkMsgFile.Text = RemoteServer.CustomWelcomeMessage
                Me.RdBtn_ManiaLinkMsg.Checked = True
            Else
                Me.TxtCustomWelcomeMessage.Text = RemoteServer.CustomWelcomeMessage
                Me.RdBtn_CustomMsg.Checked = True
            End If

        Else
            ' With the welcome message off, every message control starts disabled until the
            ' checkbox is ticked.
            Me.RdBtn_DefWelcomeMsg.Enabled = False
            Me.RdBtn_CustomMsg.Enabled = False
            Me.RdBtn_ManiaLinkMsg.Enabled = False
            Me.TxtCustomWelcomeMessage.Enabled = False
            Me.CmdManiaLinkMsgFileSearch.Enabled = False
            Me.CmdManiaLinkMsgFileOpen.Enabled = False
        End If

    End Sub

    Private Sub CmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdOk.Click
        ' Only the name is validated; on an empty name the dialog stays open and nothing is
        ' written back.
        If TxtServerName.Text = "" Then
            MessageBox.Show("Server's name list can't be empty", "Innacurate server name", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK

        Me.RemoteServer.Name = TxtServerName.Text
        Me.RemoteServer.RemoteUrl = TxtRemoteUrl.Text
        Me.RemoteServer.RemotePort = TxtRemotePort.Text
        ' The colour is written in the same "$" plus R, G, B form that Load parses.
        Me.RemoteServer.MessageColor = "$" & Base16(Me.ColorButtonChatMessage.CenterColor.R) & Base16(Me.ColorButtonChatMessage.CenterColor.G) & Base16(Me.ColorButtonChatMessage.CenterColor.B)
        Me.RemoteServer.MessageColor2 = "$" & Base16(Me.ColorButtonChatMessage2.CenterColor.R) & Base16(Me.ColorButtonChatMessage2.CenterColor.G) & Base16(Me.ColorButtonChatMessage2.CenterColor.B)

        Me.RemoteServer.UseCustomWelcomeMessage = Me.CheckUseWelcomeMsg.Checked


        ' This reverses the mapping done in Load. If no radio is checked, the previous
        ' CustomWelcomeMessage is kept.
        If CheckUseWelcomeMsg.Checked Then

            If RdBtn_DefWelcomeMsg.Checked Then
                Me.RemoteServer.CustomWelcomeMessage = "default"
            ElseIf RdBtn_CustomMsg.Checked Then
                Me.RemoteServer.CustomWelcomeMessage = TxtCustomWelcomeMessage.Text
            ElseIf RdBtn_ManiaLinkMsg.Checked Then
                Me.RemoteServer.CustomWelcomeMessage = LabelManiaLinkMsgFile.Text
            End If

        Else

            ' The empty string stands for "off", and CheckUseWelcomeMsg_CheckedChanged relies on
            ' it to choose the default radio.
            Me.RemoteServer.CustomWelcomeMessage = ""

        End If

        Me.Close()
    End Sub

    Private Sub CmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub CheckUseWelcomeMsg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckUseWelcomeMsg.CheckedChanged

        If CheckUseWelcomeMsg.Checked Then

            RdBtn_DefWelcomeMsg.Enabled = True
            RdBtn_CustomMsg.Enabled = True
            RdBtn_ManiaLinkMsg.Enabled = True

            ' With no stored message, the default radio is selected. Otherwise the controls for
            ' the radio already checked are re-enabled here, because that radio's own handler
            ' fires only when its state changes.
            If RemoteServer.CustomWelcomeMessage = "" Then
                RdBtn_DefWelcomeMsg.Checked = True
            ElseIf RdBtn_CustomMsg.Checked Then
                TxtCustomWelcomeMessage.Enabled = True
            ElseIf RdBtn_ManiaLinkMsg.Checked Then
                CmdManiaLinkMsgFileSearch.Enabled = True
                CmdManiaLinkMsgFileOpen.Enabled = True
            End If


        Else

            RdBtn_DefWelcomeMsg.Enabled = False
            RdBtn_CustomMsg.Enabled = False
            RdBtn_ManiaLinkMsg.Enabled = False
            TxtCustomWelcomeMessage.Enabled = False
            CmdManiaLinkMsgFileSearch.Enabled = False
            CmdManiaLinkMsgFileOpen.Enabled = False


        End If
    End Sub

    Private Sub CmdManiaLinkMsgFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdManiaLinkMsgFileOpen.Click
        ' Checking first shows a plain "not found" message instead of an exception from Process.
        If File.Exists(Me.LabelManiaLinkMsgFile.Text) Then
            Try
                Dim prc As New Process
                ' The file path is the FileName, so the shell opens it with the program associated
                ' with its type.
                prc.StartInfo.FileName = Me.LabelManiaLinkMsgFile.Text
                prc.Start()
                ' Close releases this Process object's resources; the program that was started
                ' keeps running.
                prc.Close()
            Catch ex As Exception
                MessageBox.Show("Error : " & ex.Message, "Error :", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        Else
            MessageBox.Show("File not found", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If



    End Sub

    Private Sub CmdManiaLinkMsgFileSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdManiaLinkMsgFileSearch.Click

        ' Reset clears any filter or file name left from earlier use before the dialog is set up
        ' again.
        Me.OpenFileDialog.Reset()
        Me.OpenFileDialog.Title = "Choose Manialink Page File :"
        Me.OpenFileDialog.Multiselect = False

        If Me.OpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.LabelManiaLinkMsgFile.Text = Me.OpenFileDialog.FileName
            ' After a file is chosen, Open is enabled so the choice can be viewed at once.
            Me.CmdManiaLinkMsgFileOpen.Enabled = True
        End If


    End Sub

    ''' <summary>
    ''' The custom text box can be edited only while its radio is selected.
    ''' </summary>
    Private Sub RdBtn_CustomMsg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtn_CustomMsg.CheckedChanged
        If RdBtn_CustomMsg.Checked Then
            TxtCustomWelcomeMessage.Enabled = True
        Else
            TxtCustomWelcomeMessage.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Search and Open follow the Manialink radio the same way.
    ''' </summary>
    Private Sub RdBtn_ManiaLinkMsg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtn_ManiaLinkMsg.CheckedChanged
        If RdBtn_ManiaLinkMsg.Checked Then
            CmdManiaLinkMsgFileSearch.Enabled = True
            CmdManiaLinkMsgFileOpen.Enabled = True
        Else
            CmdManiaLinkMsgFileSearch.Enabled = False
            CmdManiaLinkMsgFileOpen.Enabled = False
        End If
    End Sub
End Class
