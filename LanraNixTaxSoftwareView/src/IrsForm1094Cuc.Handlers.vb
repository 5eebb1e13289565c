Imports LanraNix.TaxSoftware.ViewModel

Partial Public Class IrsForm1094Cuc

    ''' <summary>
    ''' Marks the form as changed; wired to the boxes in SetEventHandlers.
    ''' </summary>
    Private Sub CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles IsCorrected.CheckedChanged
        ' Only raises the flag; nothing in this file lowers it again. Unchecking IsCorrected from
        ' code, as ResetTaxData does, also lands here, because CheckedChanged fires for code
        ' changes as well as for clicks.
        BChange = True
    End Sub

    ''' <summary>
    ''' Runs for typed phone text and for a new country selection alike. It also runs when code
    ''' replaces the phone text, so emptying a filled PPhone in ResetTaxData sets BChange.
    ''' </summary>
    Private Sub TextBox_TextChanged(sender As Object, e As EventArgs) Handles PPhone.TextChanged, cboCountry.SelectedValueChanged
        BChange = True
    End Sub

    ''' <summary>
    ''' Clears the transmittal's own data: Parts I to IV and the designated government entity.
    ''' The filer fields are cleared by ResetPayerAndRecipientData.
    ''' </summary>
    Private Sub ResetTaxData()
        ' Setting a control to the value it already holds raises no change event, but any field
        ' that did hold data fires its handlers. A reset can therefore leave BChange True and can
        ' disable the Part II to IV fields, so a caller wanting a clean flag has to clear BChange
        ' after this returns.
        TotalFormCount.Text = String.Empty
        TotalALE.Text = String.Empty
        PName.Text = String.Empty
        PEIN.Text = String.Empty
        PStreet.Text = String.Empty
        PCity.Text = String.Empty
        PState.Text = String.Empty
        PPostal.Text = String.Empty
        PContactFirstName.Text = String.Empty
        PContactMI.Text = String.Empty
        PContactLastName.Text = String.Empty
        PContactSuffix.Text = String.Empty
        PPhone.Text = String.Empty
        ContactTitle.Text = String.Empty
        AllALEmemberCount.Text = String.Empty
        AllSection4980hCount.Text = String.Empty
        JanALEmemberCount.Text = String.Empty
        JanSection4980hCount.Text = String.Empty
        FebALEmemberCount.Text = String.Empty
        FebSection4980hCount.Text = String.Empty
        MarALEmemberCount.Text = String.Empty
        MarSection4980hCount.Text = String.Empty
        AprALEmemberCount.Text = String.Empty
        AprSection4980hCount.Text = String.Empty
        MayALEmemberCount.Text = String.Empty
        MaySection4980hCount.Text = String.Empty
        JuneALEmemberCount.Text = String.Empty
        JuneSection4980hCount.Text = String.Empty
        JulyALEmemberCount.Text = String.Empty
        JulySection4980hCount.Text = String.Empty
        AugALEmemberCount.Text = String.Empty
        AugSection4980hCount.Text = String.Empty
        SepALEmemberCount.Text = String.Empty
        SepSection4980hCount.Text = String.Empty
        OctALEmemberCount.Text = String.Empty
        OctSection4980hCount.Text = String.Empty
        NovALEmemberCount.Text = String.Empty
        NovSection4980hCount.Text = String.Empty
        DecALEmemberCount.Text = String.Empty
        DecSection4980hCount.Text = String.Empty
        ' Names and EINs come in pairs numbered 36 through 65, thirty of each. The same set is
        ' listed again in the array in IsAuthoritative_Click, so a pair added or removed has to
        ' change both places.
        Name36.Text = String.Empty
        Name37.Text = String.Empty
        Name38.Text = String.Empty
        Name39.Text = String.Empty
        Name40.Text = String.Empty
        Name41.Text = String.Empty
        Name42.Text = String.Empty
        Name43.Text = String.Empty
        Name44.Text = String.Empty
        Name45.Text = String.Empty
        Name46.Text = String.Empty
        Name47.Text = String.Empty
        Name48.Text = String.Empty
        Name49.Text = String.Empty
        Name50.Text = String.Empty
        Name51.Text = String.Empty
        Name52.Text = String.Empty
        Name53.Text = String.Empty
        Name54.Text = String.Empty
        Name55.Text = String.Empty
        Name56.Text = String.Empty
        Name57.Text = String.Empty
        Name58.Text = String.Empty
        Name59.Text = String.Empty
        Name60.Text = String.Empty
        Name61.Text = String.Empty
        Name62.Text = String.Empty
        Name63.Text = String.Empty
        Name64.Text = String.Empty
        Name65.Text = String.Empty
        EIN36.Text = String.Empty
        EIN37.Text = String.Empty
        EIN38.Text = String.Empty
        EIN39.Text = String.Empty
        EIN40.Text = String.Empty
        EIN41.Text = String.Empty
        EIN42.Text = String.Empty
        EIN43.Text = String.Empty
        EIN44.Text = String.Empty
        EIN45.Text = String.Empty
        EIN46.Text = String.Empty
        EIN47.Text = String.Empty
        EIN48.Text = String.Empty
        EIN49.Text = String.Empty
        EIN50.Text = String.Empty
        EIN51.Text = String.Empty
        EIN52.Text = String.Empty
        EIN53.Text = String.Empty
        EIN54.Text = String.Empty
        EIN55.Text = String.Empty
        EIN56.Text = String.Empty
        EIN57.Text = String.Empty
        EIN58.Text = String.Empty
        EIN59.Text = String.Empty
        EIN60.Text = String.Empty
        EIN61.Text = String.Empty
        EIN62.Text = String.Empty
        EIN63.Text = String.Empty
        EIN64.Text = String.Empty
        EIN65.Text = String.Empty
        ' Clearing IsCorrected from code raises no Click, so the CorrectMessage dialog is not
        ' shown during a reset.
        IsCorrected.Checked = False
        ' When IsAuthoritative was checked, clearing it raises CheckedChanged, which
        ' IsAuthoritative_Click also handles, so every field in its array is disabled before the
        ' rest of the reset runs. The later lines still clear those fields, since Text and Checked
        ' can be set on disabled controls.
        IsAuthoritative.Checked = False
        ' Both the Yes and the No box are cleared, leaving the question unanswered rather than
        ' answered No.
        IsALEYes.Checked = False
        IsALENo.Checked = False
        IsQualifying.Checked = False
        IsReserved.Checked = False
        Is4980h.Checked = False
        Is98percent.Checked = False
        AllEssentialOfferYes.Checked = False
        AllEssentialOfferNo.Checked = False
        AllAggregatedGroup.Checked = False
        JanEssentialOfferYes.Checked = False
        JanEssentialOfferNo.Checked = False
        JanAggregatedGroup.Checked = False
        FebEssentialOfferYes.Checked = False
        FebEssentialOfferNo.Checked = False
        FebAggregatedGroup.Checked = False
        MarEssentialOfferYes.Checked = False
        MarEssentialOfferNo.Checked = False
        MarAggregatedGroup.Checked = False
        AprEssentialOfferYes.Checked = False
        AprEssentialOfferNo.Checked = False
        AprAggregatedGroup.Checked = False
        MayEssentialOfferYes.Checked = False
        MayEssentialOfferNo.Checked = False
        MayAggregatedGroup.Checked = False
        JuneEssentialOfferYes.Checked = False
        JuneEssentialOfferNo.Checked = False
        JuneAggregatedGroup.Checked = False
        JulyEssentialOfferYes.Checked = False
        JulyEssentialOfferNo.Checked = False
        JulyAggregatedGroup.Checked = False
        AugEssentialOfferYes.Checked = False
        AugEssentialOfferNo.Checked = False
        AugAggregatedGroup.Checked = False
        SepEssentialOfferYes.Checked = False
        SepEssentialOfferNo.Checked = False
        SepAggregatedGroup.Checked = False
        OctEssentialOfferYes.Checked = False
        OctEssentialOfferNo.Checked = False
        OctAggregatedGroup.Checked = False
        NovEssentialOfferYes.Checked = False
        NovEssentialOfferNo.Checked = False
        NovAggregatedGroup.Checked = False
        DecEssentialOfferYes.Checked = False
        DecEssentialOfferNo.Checked = False
        DecAggregatedGroup.Checked = False
    End Sub

    ''' <summary>
    ''' Counts and EINs take digits only.
    ''' </summary>
    Private Sub NumberBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles AllALEmemberCount.KeyPress, AllSection4980hCount.KeyPress, JanALEmemberCount.KeyPress, JanSection4980hCount.KeyPress, FebALEmemberCount.KeyPress, FebSection4980hCount.KeyPress, MarALEmemberCount.KeyPress, MarSection4980hCount.KeyPress, AprALEmemberCount.KeyPress, AprSection4980hCount.KeyPress, MayALEmemberCount.KeyPress, MaySection4980hCount.KeyPress, JuneALEmemberCount.KeyPress, JuneSection4980hCount.KeyPress, JulyALEmemberCount.KeyPress, JulySection4980hCount.KeyPress, AugALEmemberCount.KeyPress, AugSection4980hCount.KeyPress, SepALEmemberCount.KeyPress, SepSection4980hCount.KeyPress, OctALEmemberCount.KeyPress, OctSection4980hCount.KeyPress, NovALEmemberCount.KeyPress, NovSection4980hCount.KeyPress, DecALEmemberCount.KeyPress, DecSection4980hCount.KeyPress, EIN51.KeyPress, EIN54.KeyPress, EIN55.KeyPress, EIN56.KeyPress, EIN57.KeyPress, PEIN.KeyPress, TotalALE.KeyPress
        ' Char.IsDigit accepts any Unicode decimal digit, not only 0 to 9, so digits from other
        ' scripts get through. Backspace is let through so entries can still be erased.
        If Not Char.IsDigit(e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back Then
            ' Marking the event handled drops the character before the text box inserts it; text
            ' already in the box is not checked again.
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The phone takes the characters of its "(555) 123-4567" form, which Save checks.
    ''' </summary>
    Private Sub PPhone_KeyPress(sender As Object, e As KeyPressEventArgs) Handles PPhone.KeyPress
        ' Only the set of characters is limited, not their order, so an entry such as "12)(-" is
        ' accepted while typing and its layout is judged later.
        If Not Char.IsDigit(e.KeyChar) AndAlso Not "()- ".Contains(e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' A US postal code takes digits only; a foreign one is typed as it is.
    ''' </summary>
    Private Sub PPostal_KeyPress(sender As Object, e As KeyPressEventArgs) Handles PPostal.KeyPress
        ' The String Equals overload that takes an Object is True only for the string "US", so
        ' while no country is selected, or the value is of another type, every key is let through.
        ' Changing the country later does not re-check what was already typed.
        If "US".Equals(cboCountry.SelectedValue) AndAlso Not Char.IsDigit(e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
    End Sub

    Private Sub PState_Leave(sender As Object, e As EventArgs) Handles PState.Leave
        ' Runs when focus leaves the box, so "ny" is kept as "NY"; the length and content of the
        ' state are not checked here.
        PState.Text = UCase(PState.Text)
    End Sub

    ''' <summary>
    ''' Line 23d and lines 24d-35d may not both be checked (Save rejects it), so checking one side
    ''' clears the other.
    ''' </summary>
    Private Sub AllAggregatedGroup_Click(sender As Object, e As EventArgs) Handles AllAggregatedGroup.Click
        If AllAggregatedGroup.Checked Then
            JanAggregatedGroup.Checked = False
            FebAggregatedGroup.Checked = False
            MarAggregatedGroup.Checked = False
            AprAggregatedGroup.Checked = False
            MayAggregatedGroup.Checked = False
            JuneAggregatedGroup.Checked = False
            JulyAggregatedGroup.Checked = False
            AugAggregatedGroup.Checked = False
            SepAggregatedGroup.Checked = False
            OctAggregatedGroup.Checked = False
            NovAggregatedGroup.Checked = False
            DecAggregatedGroup.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all twelve monthly boxes. Sender is cast to CheckBox, so this handler
    ''' must only be wired to check boxes.
    ''' </summary>
    Private Sub MonthAggregatedGroup_Click(sender As Object, e As EventArgs) Handles JanAggregatedGroup.Click, FebAggregatedGroup.Click, MarAggregatedGroup.Click, AprAggregatedGroup.Click, MayAggregatedGroup.Click, JuneAggregatedGroup.Click, JulyAggregatedGroup.Click, AugAggregatedGroup.Click, SepAggregatedGroup.Click, OctAggregatedGroup.Click, NovAggregatedGroup.Click, DecAggregatedGroup.Click
        If CType(sender, CheckBox).Checked Then AllAggregatedGroup.Checked = False
    End Sub

    ''' <summary>
    ''' Line 19: only the authoritative transmittal fills Parts II to IV, so their fields are open
    ''' only while the box is checked, also when a saved form checks it on load.
    ''' </summary>
    Private Sub IsAuthoritative_Click(sender As Object, e As EventArgs) Handles IsAuthoritative.Click, IsAuthoritative.CheckedChanged
        ' Because it handles both Click and CheckedChanged, a user click runs it twice with the
        ' same outcome. Setting Checked from code runs it once, through CheckedChanged.
        Dim authoritative As Boolean = IsAuthoritative.Checked
        For Each box As Control In New Control() {IsALEYes, IsALENo, IsQualifying, Is98percent, TotalALE, AllEssentialOfferYes, AllEssentialOfferNo, AllALEmemberCount, AllSection4980hCount, AllAggregatedGroup, JanEssentialOfferYes, JanEssentialOfferNo, JanALEmemberCount, JanSection4980hCount, JanAggregatedGroup, FebEssentialOfferYes, FebEssentialOfferNo, FebALEmemberCount, FebSection4980hCount, FebAggregatedGroup, MarEssentialOfferYes, MarEssentialOfferNo, MarALEmemberCount, MarSection4980hCount, MarAggregatedGroup, AprEssentialOfferYes, AprEssentialOfferNo, AprALEmemberCount, AprSection4980hCount, AprAggregatedGroup, MayEssentialOfferYes, MayEssentialOfferNo, MayALEmemberCount, MaySection4980hCount, MayAggregatedGroup, JuneEssentialOfferYes, JuneEssentialOfferNo, JuneALEmemberCount, JuneSection4980hCount, JuneAggregatedGroup, JulyEssentialOfferYes, JulyEssentialOfferNo, JulyALEmemberCount, JulySection4980hCount, JulyAggregatedGroup, AugEssentialOfferYes, AugEssentialOfferNo, AugALEmemberCount, AugSection4980hCount, AugAggregatedGroup, SepEssentialOfferYes, SepEssentialOfferNo, SepALEmemberCount, SepSection4980hCount, SepAggregatedGroup, OctEssentialOfferYes, OctEssentialOfferNo, OctALEmemberCount, OctSection4980hCount, OctAggregatedGroup, NovEssentialOfferYes, NovEssentialOfferNo, NovALEmemberCount, NovSection4980hCount, NovAggregatedGroup, DecEssentialOfferYes, DecEssentialOfferNo, DecALEmemberCount, DecSection4980hCount, DecAggregatedGroup, Name36, Name37, Name38, Name39, Name40, Name41, Name42, Name43, Name44, Name45, Name46, Name47, Name48, Name49, Name50, Name51, Name52, Name53, Name54, Name55, Name56, Name57, Name58, Name59, Name60, Name61, Name62, Name63, Name64, Name65, EIN36, EIN37, EIN38, EIN39, EIN40, EIN41, EIN42, EIN43, EIN44, EIN45, EIN46, EIN47, EIN48, EIN49, EIN50, EIN51, EIN52, EIN53, EIN54, EIN55, EIN56, EIN57, EIN58, EIN59, EIN60, EIN61, EIN62, EIN63, EIN64, EIN65}
            box.Enabled = authoritative
        Next
    End Sub

    Private Sub IsCorrected_Click(sender As Object, e As EventArgs) Handles IsCorrected.Click
        ' Click comes only from the user, so a saved form loaded as corrected shows no dialog. The
        ' message appears only when a click leaves the box checked, not when it clears it.
        If IsCorrected.Checked Then
            ' Disposed here, on the UI thread: under Mono the finalizer would do it on its own thread.
            Using frm As New CorrectMessage
                ' Passing Me makes this form the dialog's owner, and ShowDialog blocks here until
                ' the message is closed.
                frm.ShowDialog(Me)
            End Using
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' The path joins the application folder, Vm.StrFolder and Vm.F1094CInstruction with
        ' backslashes. With the application in C:\App, it becomes C:\App\ followed by the folder,
        ' a backslash and the file name.
        ShellUtil.Open(My.Application.Info.DirectoryPath & "\" & Vm.StrFolder & "\" & Vm.F1094CInstruction)
    End Sub

End Class
