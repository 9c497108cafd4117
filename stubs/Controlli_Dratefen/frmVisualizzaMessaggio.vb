' Stand-in for frmVisualizzaMessaggio of the maker's Controlli_Dratefen library: a modal message centred on its owner.
Namespace Controlli

    Public Class frmVisualizzaMessaggio
        Inherits Form

        ''' <summary>kind 1 shows OK; kind 2 shows OK and Cancel. OK returns DialogResult.OK.</summary>
        Public Sub New(ByVal kind As Integer, ByVal message As String, ByVal ownerLocation As Point, ByVal ownerSize As Size)
            Dim lbl As New Label With {.Text = message, .Location = New Point(12, 12), .Size = New Size(376, 110)}
            Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(232, 130), .Size = New Size(75, 25)}
            Me.ClientSize = New Size(400, 165)
            Me.FormBorderStyle = FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.ShowInTaskbar = False
            Me.Text = Application.ProductName
            Me.Controls.Add(lbl)
            Me.Controls.Add(ok)
            Me.AcceptButton = ok
            If kind = 2 Then
                Dim cancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Location = New Point(313, 130), .Size = New Size(75, 25)}
                Me.Controls.Add(cancel)
                Me.CancelButton = cancel
            Else
                ok.Location = New Point(313, 130)
                Me.CancelButton = ok
            End If
            Me.StartPosition = FormStartPosition.Manual
            Me.Location = New Point(ownerLocation.X + (ownerSize.Width - Me.Width) \ 2, ownerLocation.Y + (ownerSize.Height - Me.Height) \ 2)
        End Sub

    End Class

End Namespace
