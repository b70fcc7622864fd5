''' <summary>
''' Collects an authorization level and a password in a dialog and hands them back through the Level
''' and Password properties. Load clears both and selects the first level. OK copies the combo box
''' text and the password box into them and returns OK, while Cancel returns Cancel and leaves them
''' empty.
''' </summary>
Public Class FormLogin

  Private _Level As String
  Public Property Level() As String
    Get
      Return _Level
    End Get
    Set(ByVal value As String)
      _Level = value
    End Set
  End Property

  Private _Password As String
  Public Property Password() As String
    Get
      Return _Password
    End Get
    Set(ByVal value As String)
      _Password = value
    End Set
  End Property

  Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
    Level = ComboAuthorizationLevels.Text
    Password = TxtPassword.Text
    Me.DialogResult = Windows.Forms.DialogResult.OK
    Me.Close()
  End Sub

  Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
    Me.DialogResult = Windows.Forms.DialogResult.Cancel
    Me.Close()
  End Sub

    Private Sub FormLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackgroundImage = My.Resources.back_united
        Me.Icon = My.Resources.TM_logo_red
        Me.AcceptButton = Me.OK_Button
        Level = ""
        ' Needs at least one item in the combo box, since setting index 0 on an empty list throws.
        Me.ComboAuthorizationLevels.SelectedIndex = 0
        Password = ""
        Me.TxtPassword.Text = ""
    End Sub
End Class
