''' <summary>
''' Dialog that edits one TMServer: the constructor starts with a blank TMServer, a caller can
''' assign another through RemoteServer before showing the form, Load copies its fields into the
''' controls, and OK copies them back and closes with DialogResult.OK. Cancel closes without writing
''' anything back. The welcome message is stored in a single string: the literal "default", a file
''' path, or free text, with "" when the feature is off. Load rebuilds the radio choice from that
''' string, and the CheckedChanged handlers keep each input enabled only while its option is
''' selected.
''' </summary>
Public Class FormRemoteServer

    Public Property RemoteServer() As TMServer
        Get
            Return _remoteServer
        End Get
        Set(ByVal value As TMServer)
            _remoteServer = value
        End Set
    End Property
    ''' <summary>
    ''' Backing field; the constructor fills it, so Load finds a TMServer unless a caller assigns
    ''' Nothing.
    ''' </summary>
    Dim _remoteServer As TMServer

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        RemoteServer = New TMServer

    End Sub

    Private Sub FormRemoteServer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.TM_logo_red
        Me.BackgroundImage = My.Resources.back_united
        For Each TxtBoxPage As TabPage In TabControl.TabPages
            TxtBoxPage.BackgroundImage = My.Resources.back
        Next
        Dim LocalIcon As System.Drawing.Icon = GetIcon(applicationReference.Location)
        CmdManiaLinkMsgFileSearch.Image = LocalIcon.ToBitmap
        TxtServerName.Text = RemoteServer.Name
        TxtRemoteUrl.Text = RemoteServer.RemoteUrl
        TxtRemotePort.Text = RemoteServer.RemotePort
        ' The colour strings are read as a prefix character followed by one hex digit each for R,
        ' G and B. For "$F80", FromBase16 receives "F", "8" and "0". A string shorter than four
        ' characters makes Substring throw.
        ColorButtonChatMessage.CenterColor = System.Drawing.Color.FromArgb(255, FromBase16(RemoteServer.MessageColor.Substring(1, 1)), FromBase16(RemoteServer.MessageColor.Substring(2, 1)), FromBase16(RemoteServer.MessageColor.Substring(3, 1)))
        ColorButtonChatMessage2.CenterColor = System.Drawing.Color.FromArgb(255, FromBase16(RemoteServer.MessageColor2.Substring(1, 1)), FromBase16(RemoteServer.MessageColor2.Substring(2, 1)), FromBase16(RemoteServer.MessageColor2.Substring(3, 1)))

        CheckUseWelcomeMsg.Checked = RemoteServer.UseCustomWelcomeMessage
        If RemoteServer.UseCustomWelcomeMessage Then
            ' The order of the tests decides the option: "default" first, then any existing file,
            ' and anything else is custom text. A custom message that happens to be an existing
            ' path therefore reopens as a ManiaLink file.
            If RemoteServer.CustomWelcomeMessage = "default" Then
                RdBtn_DefWelcomeMsg.Checked = True
            ElseIf System.IO.File.Exists(RemoteServer.CustomWelcomeMessage) Then
                LabelManiaLinkMsgFile.Text = RemoteServer.CustomWelcomeMessage
                RdBtn_ManiaLinkMsg.Checked = True
            Else
                TxtCustomWelcomeMessage.Text = RemoteServer.CustomWelcomeMessage
                RdBtn_CustomMsg.Checked = True
            End If
        Else
            ' When the box loads unchecked, no CheckedChanged event fires, so the welcome-message
            ' inputs are disabled here directly.
            RdBtn_DefWelcomeMsg.Enabled = False
            RdBtn_CustomMsg.Enabled = False
            RdBtn_ManiaLinkMsg.Enabled = False
            TxtCustomWelcomeMessage.Enabled = False
            CmdManiaLinkMsgFileSearch.Enabled = False
            CmdManiaLinkMsgFileOpen.Enabled = False
        End If
    End Sub

    ' Ok Button Handling
    Private Sub CmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdOk.Click
        ' On an empty name the handler exits before setting DialogResult, so the dialog stays open
        ' for correction.
        If TxtServerName.Text = "" Then
            MessageBox.Show("Server's name list can't be empty", "Innacurate server name", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            DialogResult = DialogResult.OK
            RemoteServer.Name = TxtServerName.Text
            RemoteServer.RemoteUrl = TxtRemoteUrl.Text
            RemoteServer.RemotePort = TxtRemotePort.Text
            ' Load reads back only positions 1 to 3, one character per channel, so the string
            ' built here has to keep that layout to round-trip.
            RemoteServer.MessageColor = "$" & Base16(ColorButtonChatMessage.CenterColor.R) & Base16(ColorButtonChatMessage.CenterColor.G) & Base16(ColorButtonChatMessage.CenterColor.B)
            RemoteServer.MessageColor2 = "$" & Base16(ColorButtonChatMessage2.CenterColor.R) & Base16(ColorButtonChatMessage2.CenterColor.G) & Base16(ColorButtonChatMessage2.CenterColor.B)
            RemoteServer.UseCustomWelcomeMessage = CheckUseWelcomeMsg.Checked
            ' If the box is checked but no radio button is selected, CustomWelcomeMessage keeps
            ' its previous value.
            If CheckUseWelcomeMsg.Checked Then
                If RdBtn_DefWelcomeMsg.Checked Then
                    RemoteServer.CustomWelcomeMessage = "default"
                ElseIf RdBtn_CustomMsg.Checked Then
                    RemoteServer.CustomWelcomeMessage = TxtCustomWelcomeMessage.Text
                ElseIf RdBtn_ManiaLinkMsg.Checked Then
                    RemoteServer.CustomWelcomeMessage = LabelManiaLinkMsgFile.Text
                End If
            Else
                ' An empty string marks "not used"; CheckUseWelcomeMsg_CheckedChanged relies on it
                ' to preselect the default option.
                RemoteServer.CustomWelcomeMessage = ""
            End If
            Me.Close()
        End If
    End Sub

    ' Cancel Button Handling
    Private Sub CmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCancel.Click
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub CheckUseWelcomeMsg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckUseWelcomeMsg.CheckedChanged
        If CheckUseWelcomeMsg.Checked = True Then
            RdBtn_DefWelcomeMsg.Enabled = True
            RdBtn_CustomMsg.Enabled = True
            RdBtn_ManiaLinkMsg.Enabled = True
            ' This tests the stored value, not the controls. A server with no message gets the
            ' default option selected. Otherwise the input belonging to the radio already checked
            ' is re-enabled, because the radio's own handler only runs when its state changes.
            If RemoteServer.CustomWelcomeMessage = "" Then
                RdBtn_DefWelcomeMsg.Checked = True
            ElseIf RdBtn_CustomMsg.Checked = True Then
                TxtCustomWelcomeMessage.Enabled = True
            ElseIf RdBtn_ManiaLinkMsg.Checked = True Then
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
        ' Checking existence first gives a plain message instead of an exception for a missing
        ' path.
        If System.IO.File.Exists(LabelManiaLinkMsgFile.Text) Then
            Try
                Dim OpenFile As New System.Diagnostics.Process
                OpenFile.StartInfo.FileName = LabelManiaLinkMsgFile.Text
                OpenFile.Start()
                ' Close releases this Process object's resources; the program that was started
                ' keeps running.
                OpenFile.Close()
            Catch ex As Exception
                MessageBox.Show("Error : " & ex.Message, "Error :", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            MessageBox.Show("File not found", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub CmdManiaLinkMsgFileSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdManiaLinkMsgFileSearch.Click
        ' Reset clears settings left from an earlier use of the shared dialog, such as the last
        ' file name.
        OpenFileDialog.Reset()
        OpenFileDialog.Title = "Choose Manialink Page File :"
        OpenFileDialog.Multiselect = False
        If OpenFileDialog.ShowDialog = DialogResult.OK Then
            LabelManiaLinkMsgFile.Text = OpenFileDialog.FileName
            ' A chosen file can be opened at once, even if the Open button was disabled before.
            CmdManiaLinkMsgFileOpen.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Keeps the custom-text box editable only while its option is selected.
    ''' </summary>
    Private Sub RdBtn_CustomMsg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtn_CustomMsg.CheckedChanged
        If RdBtn_CustomMsg.Checked = True Then
            TxtCustomWelcomeMessage.Enabled = True
        Else
            TxtCustomWelcomeMessage.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Keeps both file buttons tied to the ManiaLink option.
    ''' </summary>
    Private Sub RdBtn_ManiaLinkMsg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtn_ManiaLinkMsg.CheckedChanged
        If RdBtn_ManiaLinkMsg.Checked = True Then
            CmdManiaLinkMsgFileSearch.Enabled = True
            CmdManiaLinkMsgFileOpen.Enabled = True
        Else
            CmdManiaLinkMsgFileSearch.Enabled = False
            CmdManiaLinkMsgFileOpen.Enabled = False
        End If
    End Sub

End Class
