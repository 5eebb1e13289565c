' Shows a dictionary of messages in a list box and lets the user copy them all to the clipboard or
' close the form. The dictionary given to the constructor is the shared state: its values are
' bound to the list at construction and read again, in enumeration order, when copying, while the
' keys are never shown.
Imports System.Text

Public Class MessagePresenter

    Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

    End Sub

    Sub New(ByVal messages As Dictionary(Of String, String))
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _Messages = messages

        PopulateUi()
    End Sub

    Private _Messages As Dictionary(Of String, String)

    Private Sub PopulateUi()
        ' ToList binds a snapshot, so messages added to the dictionary later do not appear in the
        ' list.
        lstMessages.DataSource = _Messages.Values.ToList
    End Sub

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub

    Private Sub btnCopyToClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyToClipboard.Click
        Try
            Dim messageBuilder As StringBuilder
            messageBuilder = New StringBuilder
            For Each m As KeyValuePair(Of String, String) In _Messages
                messageBuilder.AppendLine(m.Value)
            Next

            Clipboard.SetText(messageBuilder.ToString)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub MessagePresenter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Binding a data source selects the first item, so this clears it and nothing appears
        ' highlighted when the form opens.
        lstMessages.SelectedIndex = -1
    End Sub

    Private Sub MessagePresenter_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

    End Sub


End Class
