' Stand-in for frmSelezioneLinguaggio of the maker's Controlli_Dratefen library: a modal choice of the program's language.
Namespace Controlli

    Public Class frmSelezioneLinguaggio
        Inherits Form

        Private ReadOnly cultures As String() = {"en", "it"}
        Private ReadOnly lista As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(12, 12), .Size = New Size(200, 21)}

        ''' <summary>The culture chosen; read it after OK.</summary>
        Public ReadOnly Property cult As String
            Get
                Return cultures(lista.SelectedIndex)
            End Get
        End Property

        Public Sub New(ByVal currentCulture As String)
            Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(56, 45), .Size = New Size(75, 25)}
            Dim cancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Location = New Point(137, 45), .Size = New Size(75, 25)}
            lista.Items.AddRange(New Object() {"English", "Italiano"})
            lista.SelectedIndex = Math.Max(0, Array.IndexOf(cultures, currentCulture))
            Me.ClientSize = New Size(224, 80)
            Me.FormBorderStyle = FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.ShowInTaskbar = False
            Me.StartPosition = FormStartPosition.CenterParent
            Me.Text = "Language"
            Me.Controls.AddRange(New Control() {lista, ok, cancel})
            Me.AcceptButton = ok
            Me.CancelButton = cancel
        End Sub

    End Class

End Namespace
