Imports System.IO
Imports LanraNix.TaxSoftware.ViewModel

''' <summary>
''' Sends the workbook the e-file window prepared (or the payers and recipients it gathered) to the
''' e-file service, shows the reply, and refreshes the window's lists: the forms the service
''' accepted are marked e-filed, the payers and recipients exported.
''' </summary>
Public Class EfileProgress
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' SelectedItem "Payers_Recipients" puts the window in export mode. Any other value e-files
    ''' forms of that type.
    ''' </summary>
    Private ReadOnly _vm As EfileFormsVm
    ''' <summary>
    ''' The owner window whose controls are re-enabled and whose lists are reloaded once the upload
    ''' ends.
    ''' </summary>
    Private ReadOnly _efileForms As EfileForms
    ''' <summary>
    ''' The marquee style animates without a value, since the upload reports no progress.
    ''' </summary>
    Private ReadOnly _progress As New ProgressBar With {.Style = ProgressBarStyle.Marquee, .Location = New Point(12, 40), .Size = New Size(300, 20)}

    Public Sub New(vm As EfileFormsVm, efileForms As EfileForms)
        _vm = vm
        _efileForms = efileForms
        Text = If(vm.SelectedItem = "Payers_Recipients", "Exporting", "E-filing")
        Size = New Size(340, 110)
        FormBorderStyle = FormBorderStyle.FixedDialog
        ' With no control box, the window can close only through the Close call at the end of the
        ' Shown handler.
        ControlBox = False
        StartPosition = FormStartPosition.CenterScreen
        Controls.Add(New Label With {.Text = "Sending to the e-file site . . .", .Location = New Point(12, 12), .AutoSize = True})
        Controls.Add(_progress)
    End Sub

    ''' <summary>
    ''' The work runs in Shown so the window is drawn first. DoEvents lets the pending paint through
    ''' before the blocking Upload call.
    ''' </summary>
    Private Sub EfileProgress_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Application.DoEvents()
        Try
            ' A reply containing "Error:" is shown as a critical message. Otherwise only e-file
            ' mode shows a success message, because export mode reports through ExportedMessage
            ' after the lists are reloaded.
            Dim reply = _vm.Upload()
            If reply.Contains("Error:") Then
                MsgBox(reply, MsgBoxStyle.Critical, Text)
            ElseIf _vm.SelectedItem <> "Payers_Recipients" Then
                MsgBox("Your forms were sent to the e-file site (" & reply & ")." & vbCrLf & "Log in to the e-file site to submit them.", MsgBoxStyle.Information, "E-file My Forms")
            End If
        Catch timeEx As TimeoutException
            ' A timeout is reported as forms waiting in the import queue rather than as a failure.
            MsgBox("Your forms are in import queue. Visit " & _vm.PartnerSite & " to check their status.", , "Time Out")
        Catch ex As Exception
            ' Any other exception is appended to E-file\efile.log under the application's base
            ' directory, between Begin and End markers.
            Using w As StreamWriter = File.AppendText(AppDomain.CurrentDomain.BaseDirectory & "E-file\efile.log")
                w.WriteLine("==========  Begin  ============")
                w.WriteLine("Date: " & Now())
                w.WriteLine(ex.ToString())
                w.WriteLine("==========  End  ==============")
            End Using
            MsgBox("Unknown Efile Error." & vbNewLine & ex.Message, , "E-filing Error")
        End Try
        ' Every path through the Try reaches here, so the other controls are re-enabled and the
        ' lists reloaded even after an error.
        _efileForms.SetOtherFormsEnable(True)
        RefreshLists()
        If _vm.SelectedItem = "Payers_Recipients" Then _efileForms.ExportedMessage()
        Close()
    End Sub

    ''' <summary>
    ''' Loads the window's two lists again with their selection handlers detached, as a change of
    ''' form does, so the rebinding opens no e-file report; then refreshes the counts.
    ''' </summary>
    Private Sub RefreshLists()
        With _efileForms
            RemoveHandler .RecipientsToEfile.SelectedIndexChanged, AddressOf .RecipientsToEfile_SelectedIndexChanged
            RemoveHandler .RecipientsEfiled.SelectedIndexChanged, AddressOf .RecipientsEfiled_SelectedIndexChanged
            ' Single payer: both lists hold the chosen payer's recipients, keyed by TIN. The
            ' second argument is 0 for the to-e-file list and 1 for the e-filed list.
            If .SinglePayer.Checked AndAlso .cboPayer.SelectedValue IsNot Nothing Then
                Dim payerId = .cboPayer.SelectedValue.ToString
                If _vm.SelectedItem = "Payers_Recipients" Then
                    .RecipientsToEfile.DataSource = _vm.GetEmployeeToExport(0, payerId, "TIN")
                    .RecipientsEfiled.DataSource = _vm.GetEmployeeToExport(1, payerId, "TIN")
                Else
                    .RecipientsToEfile.DataSource = _vm.GetEmployeeByFormType(_vm.SelectedItem, 0, payerId, "TIN")
                    .RecipientsEfiled.DataSource = _vm.GetEmployeeByFormType(_vm.SelectedItem, 1, payerId, "TIN")
                End If
            ' Multiple payers: both lists hold payers instead of recipients. If neither branch
            ' applies, as with Single Payer and no payer chosen, the lists keep their old data
            ' sources.
            ElseIf .MultiplePayer.Checked Then
                If _vm.SelectedItem = "Payers_Recipients" Then
                    .RecipientsToEfile.DataSource = _vm.GetPayersToExport(0)
                    .RecipientsEfiled.DataSource = _vm.GetPayersToExport(1)
                Else
                    .RecipientsToEfile.DataSource = _vm.GetFilerByFormType(_vm.SelectedItem, 0)
                    .RecipientsEfiled.DataSource = _vm.GetFilerByFormType(_vm.SelectedItem, 1)
                End If
            End If
            ' The selection is cleared while the handlers are still detached, so clearing it opens
            ' nothing.
            .RecipientsToEfile.SelectedIndex = -1
            .RecipientsEfiled.SelectedIndex = -1
            AddHandler .RecipientsToEfile.SelectedIndexChanged, AddressOf .RecipientsToEfile_SelectedIndexChanged
            AddHandler .RecipientsEfiled.SelectedIndexChanged, AddressOf .RecipientsEfiled_SelectedIndexChanged
            .LabChange(2)
        End With
    End Sub
End Class
