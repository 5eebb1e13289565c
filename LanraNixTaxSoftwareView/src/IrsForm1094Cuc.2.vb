' Drives the 1094-C transmittal user control: loading a filer's data into the screen, checking and
' saving edits, and clearing or deleting the form. SetTaxForm fills the parent DataList's grid
' with recipients that have finished, non-voided 1095-C data, then asks the view model for the
' filer's tax rows. SetViewModel loads payer and tax data into Vm and the controls, while Save
' runs form-level checks, copies the controls into Vm, runs Validator1094C and only then commits.
' BChange is the shared unsaved-changes flag, and every load, reset, delete and successful save
' clears it.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities
Imports System.Text.RegularExpressions

Partial Public Class IrsForm1094Cuc
    Inherits System.Windows.Forms.UserControl

    Public WithEvents Label4 As Label
    Public WithEvents Label44 As Label
    Public WithEvents Label54 As Label

    ''' <summary>
    ''' Unsaved-edit flag read through Changes. New, Delete, ResetWithoutRecipient, SetViewModel and
    ''' a successful Save all set it back to False.
    ''' </summary>
    Public BChange As Boolean = False
    Public Vm As New IrsForm1094Cvm(_currentRecipientVm)
    ''' <summary>
    ''' Wraps _currMdiHostVm. PopulateFilledRecipientsChange runs its query through this object, so
    ''' it must be set before SetTaxForm is called.
    ''' </summary>
    Public Property CurrentMdiHostVm As MdiHostVm
        Set(value As MdiHostVm)
            _currMdiHostVm = value
        End Set
        Get
            Return _currMdiHostVm
        End Get
    End Property
    Public Sub New()
        InitializeComponent()
        BChange = False
    End Sub
    ''' <summary>
    ''' Returns "1" when the view model finds no tax rows for the filer, and an empty string
    ''' otherwise. Any exception is swallowed, and the value reached so far is returned.
    ''' </summary>
    Public Function SetTaxForm(formType As String, filerId As String, Optional findAll As Integer = 2) As String
        Dim mdl As String = String.Empty
        Try
            ' TryCast gives Nothing when the parent form is not a DataList, and the member access
            ' on the next line then throws into the Catch, so the result stays "".
            Dim currDatalist As DataList = TryCast(ParentForm, DataList)
            ' filerId arrives as a String and is converted implicitly to the Integer parameter. A
            ' non-numeric id throws here and also ends in the Catch.
            PopulateFilledRecipientsChange(filerId, currDatalist.dgvRecipFormsReadyForFiling)
            currDatalist.dgvRecipFormsReadyForFiling.Refresh()
            currDatalist.dgvRecipFormsReadyForFiling.ClearSelection()
            Dim dt As DataTable = Vm.RetrieveTaxData(filerId)

            ' Example: a filer with zero tax rows gives "1", and one with three rows leaves mdl
            ' empty. The tax controls are reset in both cases.
            If dt.Rows.Count = 0 Then mdl = "1"
            ResetTaxData()
        Catch ex As Exception
        End Try
        Return mdl
    End Function

    ''' <summary>
    ''' Lists one row per recipient of this filer that has a finished, non-voided 1095-C statement.
    ''' On any failure the grid is cleared and a message is shown.
    ''' </summary>
    Sub PopulateFilledRecipientsChange(filerId As Integer, dgv As DataGridView)
        Dim sql As String
        ' DISTINCT collapses duplicate rows only when every selected column matches. Because
        ' irs.ClientId is selected, one recipient whose 1095-C rows carry two different ClientIds
        ' still yields two rows.
        sql = "Select distinct recip.RecipientEntityId As Id, bus.TaxId as RecipientTIN, bus.PersNameFirst as RecipientFirstName, bus.PersNameLast as RecipientLastName, bus.EntityName2 as RecipientCompanyName, " +
              "recip.Id as RecipId, irs.ClientId as ClientId from BusinessEntity bus, Recipient recip, IrsFormData1095C irs " +
              "where recip.RecipientEntityId = bus.Id And irs.RecipientId = recip.Id And irs.IsVoid = 0 And irs.IsFinished = 1 and recip.FilerId = " & filerId & " And bus.TaxId + ' - ' + bus.PersNameLast + ' ' + bus.PersNameFirst + ' ' + bus.PersNameMiddle like '%%'"
        Try
            Dim Rval As DataTable = _currMdiHostVm.GetDetails(sql)
            ' TINs are stored encrypted, so each one is decrypted in place before the table is
            ' bound, and the grid shows readable values.
            For i As Integer = 0 To Rval.Rows.Count - 1
                Rval.Rows(i)("RecipientTIN") = DataEncryption.Decrypt(Rval.Rows(i)("RecipientTIN"))
            Next
            dgv.DataSource = Rval
            ' Clears the default first-row selection that binding a DataSource produces.
            dgv.ClearSelection()
        Catch ex As Exception
            dgv.DataSource = Nothing
            MsgBox("Recipients could not be loaded: " & ex.Message, MsgBoxStyle.Exclamation, "1094-C")
        End Try
    End Sub
    ''' <summary>
    ''' Removes the record through the view model, then blanks and disables the control so nothing
    ''' can be edited until SetViewModel enables it again.
    ''' </summary>
    Public Sub Delete()
        Vm.Delete()
        ResetTaxData()
        Me.Enabled = False
        BChange = False
    End Sub
    Public Sub ResetWithoutRecipient()
        Me.Enabled = False
        ResetPayerAndRecipientData()
        ResetTaxData()
        BChange = False
    End Sub

    ''' <summary>
    ''' Clears only the employer (F-prefixed) fields. After this, Save stops at the "select an
    ''' Employer" check because FName is empty.
    ''' </summary>
    Public Sub ResetPayerAndRecipientData()
        FName.Text = String.Empty
        FEIN.Text = String.Empty
        FState.Text = String.Empty
        FStreet1.Text = String.Empty
        FStreet2.Text = String.Empty
        FPostal.Text = String.Empty
        FCity.Text = String.Empty
        FContactFirstName.Text = String.Empty
        FPhone.Text = String.Empty
    End Sub

    Public Function Changes() As Boolean
        If Me.BChange Then
            Return True
        Else
            Return False

        End If
    End Function
    ''' <summary>
    ''' Returns Nothing when an on-screen check fails, the validator's messages when validation
    ''' fails, or whatever UpdateTaxData returns after a commit. Checks run top to bottom and the
    ''' first failure wins.
    ''' </summary>
    Public Function Save() As Dictionary(Of String, String)
        If Not String.IsNullOrEmpty(PPhone.Text) Then
            ' Accepts only the form "(555) 123-4567". "555-123-4567" or a missing space after ")"
            ' is rejected, while an empty phone skips the check.
            Dim pattern As String = "^(\(\d{3}\)\s\d{3}-\d{4})$"
            Dim objMatch As Regex = New Regex(pattern)
            If Not objMatch.IsMatch(PPhone.Text) Then
                MsgBox("Phone number is invalid.", MsgBoxStyle.OkOnly, "1094-C")
                Return Nothing
            End If
        End If
        If IsAuthoritative.Checked AndAlso Not IsALEYes.Checked AndAlso Not IsALENo.Checked AndAlso TotalALE.Text = String.Empty Then
            MsgBox("If line 19 checked, both Lines 20 and 21 are required.", MsgBoxStyle.Exclamation, "1094-C")
            Return Nothing
        ElseIf IsAuthoritative.Checked AndAlso TotalALE.Text = String.Empty Then
            MsgBox("Lines 20 is required.", MsgBoxStyle.Exclamation, "1094-C")
            Return Nothing
        ElseIf IsAuthoritative.Checked AndAlso Not IsALEYes.Checked AndAlso Not IsALENo.Checked Then
            MsgBox("You have marked this 1094-C transmittal form as the 'Authoritative Transmittal by checking Box 19 and filling out Line 20, therefore Line 21 is required by checking YES or NO, not both.", MsgBoxStyle.Exclamation, "1094-C")
            Return Nothing

        ElseIf IsAuthoritative.Checked AndAlso Not AllEssentialOfferYes.Checked AndAlso Not AllEssentialOfferNo.Checked AndAlso Not JanEssentialOfferYes.Checked AndAlso Not JanEssentialOfferNo.Checked AndAlso Not FebEssentialOfferYes.Checked AndAlso Not FebEssentialOfferNo.Checked AndAlso Not MarEssentialOfferYes.Checked AndAlso Not MarEssentialOfferNo.Checked AndAlso Not AprEssentialOfferYes.Checked AndAlso Not AprEssentialOfferNo.Checked AndAlso Not MayEssentialOfferYes.Checked AndAlso Not MayEssentialOfferNo.Checked AndAlso Not JuneEssentialOfferYes.Checked AndAlso Not JuneEssentialOfferNo.Checked AndAlso Not JulyEssentialOfferYes.Checked AndAlso Not JulyEssentialOfferNo.Checked AndAlso Not AugEssentialOfferYes.Checked AndAlso Not AugEssentialOfferNo.Checked AndAlso Not SepEssentialOfferYes.Checked AndAlso Not SepEssentialOfferNo.Checked AndAlso Not OctEssentialOfferYes.Checked AndAlso Not OctEssentialOfferNo.Checked AndAlso Not NovEssentialOfferYes.Checked AndAlso Not NovEssentialOfferNo.Checked AndAlso Not DecEssentialOfferYes.Checked AndAlso Not DecEssentialOfferNo.Checked Then
            MsgBox("Lines 24a-35a are required since 23a is left blank.", MsgBoxStyle.Exclamation, "1094-C")
            Return Nothing
        End If

        If IsAuthoritative.Checked AndAlso ((AllEssentialOfferYes.Checked) Or (AllEssentialOfferNo.Checked)) Then
            If (JanEssentialOfferYes.Checked) Or (JanEssentialOfferNo.Checked) Or (FebEssentialOfferYes.Checked) Or (FebEssentialOfferNo.Checked) Or (MarEssentialOfferYes.Checked) Or (MarEssentialOfferNo.Checked) Or (AprEssentialOfferYes.Checked) Or (AprEssentialOfferNo.Checked) Or (MayEssentialOfferYes.Checked) Or (MayEssentialOfferNo.Checked) Or (JuneEssentialOfferYes.Checked) Or (JuneEssentialOfferNo.Checked) Or (JulyEssentialOfferYes.Checked) Or (JulyEssentialOfferNo.Checked) Or (AugEssentialOfferYes.Checked) Or (AugEssentialOfferNo.Checked) Or (SepEssentialOfferYes.Checked) Or (SepEssentialOfferNo.Checked) Or (OctEssentialOfferYes.Checked) Or (OctEssentialOfferNo.Checked) Or (NovEssentialOfferYes.Checked) Or (NovEssentialOfferNo.Checked) Or (DecEssentialOfferYes.Checked) Or (DecEssentialOfferNo.Checked) Then
                MsgBox("Check Yes or No for Line 23 or 24-35, not both.", MsgBoxStyle.Exclamation, "1094-C")
                Return Nothing
            End If
        End If

        If IsAuthoritative.Checked AndAlso Is98percent.Checked = False AndAlso AllSection4980hCount.Text = String.Empty AndAlso ((JanSection4980hCount.Text = String.Empty) Or (FebSection4980hCount.Text = String.Empty) Or (MarSection4980hCount.Text = String.Empty) Or (AprSection4980hCount.Text = String.Empty) Or (MaySection4980hCount.Text = String.Empty) Or (JuneSection4980hCount.Text = String.Empty) Or (JulySection4980hCount.Text = String.Empty) Or (AugSection4980hCount.Text = String.Empty) Or (SepSection4980hCount.Text = String.Empty) Or (OctSection4980hCount.Text = String.Empty) Or (NovSection4980hCount.Text = String.Empty) Or (DecSection4980hCount.Text = String.Empty)) Then
            MsgBox("You are not using Line 22d. Please complete lines 23b or 24b-35b.", MsgBoxStyle.Exclamation, "1094-C")
            Return Nothing
        ElseIf IsAuthoritative.Checked AndAlso IsALEYes.Checked AndAlso AllAggregatedGroup.Checked AndAlso ((JanAggregatedGroup.Checked) Or (FebAggregatedGroup.Checked) Or (MarAggregatedGroup.Checked) Or (AprAggregatedGroup.Checked) Or (MayAggregatedGroup.Checked) Or (JuneAggregatedGroup.Checked) Or (JulyAggregatedGroup.Checked) Or (AugAggregatedGroup.Checked) Or (SepAggregatedGroup.Checked) Or (OctAggregatedGroup.Checked) Or (NovAggregatedGroup.Checked) Or (DecAggregatedGroup.Checked)) Then
            MsgBox("If you have line 23d checked, lines 24d-35d need to be blank.", MsgBoxStyle.Exclamation, "1094-C")
            Return Nothing
        ElseIf String.IsNullOrEmpty(FName.Text) Then
            MsgBox("Please select a Employer first.", MsgBoxStyle.Exclamation, "1094-C")
            Return Nothing
        ElseIf ((PName.Text = String.Empty And PEIN.Text = String.Empty And PStreet.Text = String.Empty And PCity.Text = String.Empty And PState.Text = String.Empty And PPostal.Text = String.Empty And PContactFirstName.Text = String.Empty And PContactLastName.Text = String.Empty And PPhone.Text = String.Empty))
        ElseIf (PName.Text <> String.Empty And PEIN.Text <> String.Empty And PStreet.Text <> String.Empty And PCity.Text <> String.Empty And PState.Text <> String.Empty And PPostal.Text <> String.Empty And PContactFirstName.Text <> String.Empty And PContactLastName.Text <> String.Empty And PPhone.Text <> String.Empty) Then
        Else
            MsgBox("You are using Lines 9-16 and they are all required.", MsgBoxStyle.Exclamation, "1094-C")
            Return Nothing

        End If


        ' Copies the current control values into Vm, so the validator and the commit work on what
        ' is on screen rather than on previously loaded data.
        CopyViewToVm()

        Dim sMessage As Dictionary(Of String, String) = (New Validator1094C).Valid(Me.Vm) ' validation

        If sMessage.Count > 0 Then
            Return sMessage
        Else
            If sMessage.Count = 0 Then
                ' Commits only when the validator returned no messages. BChange is cleared only on
                ' this path, so a failed validation still reports unsaved changes.
                sMessage = Vm.UpdateTaxData() ' commit / save
                BChange = False
            End If
            Return sMessage
        End If

    End Function
    ''' <summary>
    ''' The order matters: controls are cleared first, then payer and tax data are loaded into Vm,
    ''' then FillData fills the controls. BChange is cleared afterwards so the freshly loaded form
    ''' reports no edits through Changes.
    ''' </summary>
    Public Sub SetViewModel(ByRef filer As Integer)
        ResetTaxData()

        Vm.RetrievePayerData(filer)

        Vm.RetrieveTaxData(filer)

        FillData(filer)
        BChange = False
        Me.Enabled = True
    End Sub

End Class
