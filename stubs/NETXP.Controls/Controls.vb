' Stand-in for the NETXP.Controls library, which no package registry serves: only the controls and
' members that the server manager's designers and forms use.
Namespace Controls

    ''' <summary>A button that lets the user pick a colour on click and shows it as CenterColor.</summary>
    Public Class ColorButton
        Inherits Button

        Private _CenterColor As Color = Color.Empty

        Public Property CenterColor() As Color
            Get
                Return _CenterColor
            End Get
            Set(ByVal value As Color)
                _CenterColor = value
                Me.BackColor = If(value.IsEmpty, SystemColors.Control, value)
            End Set
        End Property

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            Using dialog As New ColorDialog
                dialog.Color = CenterColor
                If dialog.ShowDialog(Me.FindForm()) = DialogResult.OK Then CenterColor = dialog.Color
            End Using
            MyBase.OnClick(e)
        End Sub
    End Class

    ''' <summary>A picture box with the image list members that the designers set.</summary>
    Public Class XPictureBox
        Inherits PictureBox

        Public Property ImageList() As ImageList
        Public Property ImageIndex() As Integer
    End Class

    Public Class XPGroupBox
        Inherits GroupBox
    End Class

End Namespace
