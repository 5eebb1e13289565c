' Lays out part of a user control for an ALE member information return. Its Load handler styles
' the control and disables most inputs, including the monthly grid and the thirty name/EIN pairs
' numbered 36 to 65. It then clears BChange, wires events and shows the tax year from BaseVm.
' SetEventHandlers routes every wired check box to one shared CheckBox_CheckedChanged handler and
' every wired text box to one shared TextBox_TextChanged handler. CopyDataToList copies the
' current control state into lists on Vm: twelve-entry lists indexed 0 for January through 11 for
' December, and thirty-entry lists whose index 0 holds Name36/EIN36.
Imports LanraNix.Utilities.View.WinForms.Style
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.Enums
Imports System.Text.RegularExpressions


Partial Public Class IrsForm1094Cuc
    Inherits UserControl

    ''' <summary>
    ''' Runs once when the control is first loaded. Its order is styling, then disabling inputs,
    ''' then clearing BChange, then wiring handlers, then setting the year label. Because handlers
    ''' are attached near the end, nothing done earlier in this method can reach
    ''' CheckBox_CheckedChanged or TextBox_TextChanged.
    ''' </summary>
    Private Sub IrsFor1094CUC_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The colour helpers are applied to the whole control before any input is disabled. This
        ' lets them style every child while all of them are still in their default state.
        ChangeFormColors(Me)
        ChangeControlColors(Me)
        ' Of the controls wired in SetEventHandlers, only IsAuthoritative and ContactTitle stay
        ' enabled. Every other wired control starts disabled here. Its handler can still fire when
        ' code sets its Checked or Text value, because disabling a control does not stop those
        ' events from being raised.
        Reserved.Enabled = False
        IsALENo.Enabled = False
        IsALEYes.Enabled = False
        IsQualifying.Enabled = False
        IsReserved.Enabled = False
        Is4980h.Enabled = False
        Is98percent.Enabled = False
        TotalALE.Enabled = False
        ' The "All" row and each of the twelve month rows have the same five inputs: Yes and No
        ' offer boxes, a member count, a 4980H entry and an aggregated-group box. Every one of
        ' them is disabled.
        AllEssentialOfferYes.Enabled = False
        AllEssentialOfferNo.Enabled = False
        AllALEmemberCount.Enabled = False
        AllSection4980hCount.Enabled = False
        AllAggregatedGroup.Enabled = False
        JanEssentialOfferYes.Enabled = False
        JanEssentialOfferNo.Enabled = False
        JanALEmemberCount.Enabled = False
        JanSection4980hCount.Enabled = False
        JanAggregatedGroup.Enabled = False
        FebEssentialOfferYes.Enabled = False
        FebEssentialOfferNo.Enabled = False
        FebALEmemberCount.Enabled = False
        FebSection4980hCount.Enabled = False
        FebAggregatedGroup.Enabled = False
        MarEssentialOfferYes.Enabled = False
        MarEssentialOfferNo.Enabled = False
        MarALEmemberCount.Enabled = False
        MarSection4980hCount.Enabled = False
        MarAggregatedGroup.Enabled = False
        AprEssentialOfferYes.Enabled = False
        AprEssentialOfferNo.Enabled = False
        AprALEmemberCount.Enabled = False
        AprSection4980hCount.Enabled = False
        AprAggregatedGroup.Enabled = False
        MayEssentialOfferYes.Enabled = False
        MayEssentialOfferNo.Enabled = False
        MayALEmemberCount.Enabled = False
        MaySection4980hCount.Enabled = False
        MayAggregatedGroup.Enabled = False
        JuneEssentialOfferYes.Enabled = False
        JuneEssentialOfferNo.Enabled = False
        JuneALEmemberCount.Enabled = False
        JuneSection4980hCount.Enabled = False
        JuneAggregatedGroup.Enabled = False
        JulyEssentialOfferYes.Enabled = False
        JulyEssentialOfferNo.Enabled = False
        JulyALEmemberCount.Enabled = False
        JulySection4980hCount.Enabled = False
        JulyAggregatedGroup.Enabled = False
        AugEssentialOfferYes.Enabled = False
        AugEssentialOfferNo.Enabled = False
        AugALEmemberCount.Enabled = False
        AugSection4980hCount.Enabled = False
        AugAggregatedGroup.Enabled = False
        SepEssentialOfferYes.Enabled = False
        SepEssentialOfferNo.Enabled = False
        SepALEmemberCount.Enabled = False
        SepSection4980hCount.Enabled = False
        SepAggregatedGroup.Enabled = False
        OctEssentialOfferYes.Enabled = False
        OctEssentialOfferNo.Enabled = False
        OctALEmemberCount.Enabled = False
        OctSection4980hCount.Enabled = False
        OctAggregatedGroup.Enabled = False
        NovEssentialOfferYes.Enabled = False
        NovEssentialOfferNo.Enabled = False
        NovALEmemberCount.Enabled = False
        NovSection4980hCount.Enabled = False
        NovAggregatedGroup.Enabled = False
        DecEssentialOfferYes.Enabled = False
        DecEssentialOfferNo.Enabled = False
        DecALEmemberCount.Enabled = False
        DecSection4980hCount.Enabled = False
        DecAggregatedGroup.Enabled = False
        ' Name36 to Name65 and EIN36 to EIN65 are the thirty pairs that CopyDataToList later finds
        ' by building names from a loop index. Renaming any of them would break that lookup.
        Name36.Enabled = False
        Name37.Enabled = False
        Name38.Enabled = False
        Name39.Enabled = False
        Name40.Enabled = False
        Name41.Enabled = False
        Name42.Enabled = False
        Name43.Enabled = False
        Name44.Enabled = False
        Name45.Enabled = False
        Name46.Enabled = False
        Name47.Enabled = False
        Name48.Enabled = False
        Name49.Enabled = False
        Name50.Enabled = False
        Name51.Enabled = False
        Name52.Enabled = False
        Name53.Enabled = False
        Name54.Enabled = False
        Name55.Enabled = False
        Name56.Enabled = False
        Name57.Enabled = False
        Name58.Enabled = False
        Name59.Enabled = False
        Name60.Enabled = False
        Name61.Enabled = False
        Name62.Enabled = False
        Name63.Enabled = False
        Name64.Enabled = False
        Name65.Enabled = False
        EIN36.Enabled = False
        EIN37.Enabled = False
        EIN38.Enabled = False
        EIN39.Enabled = False
        EIN40.Enabled = False
        EIN41.Enabled = False
        EIN42.Enabled = False
        EIN43.Enabled = False
        EIN44.Enabled = False
        EIN45.Enabled = False
        EIN46.Enabled = False
        EIN47.Enabled = False
        EIN48.Enabled = False
        EIN49.Enabled = False
        EIN50.Enabled = False
        EIN51.Enabled = False
        EIN52.Enabled = False
        EIN53.Enabled = False
        EIN54.Enabled = False
        EIN55.Enabled = False
        EIN56.Enabled = False
        EIN57.Enabled = False
        EIN58.Enabled = False
        EIN59.Enabled = False
        EIN60.Enabled = False
        EIN61.Enabled = False
        EIN62.Enabled = False
        EIN63.Enabled = False
        EIN64.Enabled = False
        EIN65.Enabled = False
        ' BChange is cleared only after all setup above has finished, and before any handler is
        ' attached. The control therefore begins in the unchanged state no matter what the setup
        ' lines did.
        BChange = False

        ' SetEventHandlers has to run only once. AddHandler does not skip duplicates, so a second
        ' call would make each shared handler run twice for every event.
        SetEventHandlers()
        ' The label shows the year held by BaseVm. This assignment comes after the handlers are
        ' wired, but lblFormYear is not one of the wired controls, so it triggers neither shared
        ' handler.
        lblFormYear.Text = BaseVm.SoftwareTaxYear
    End Sub
    ''' <summary>
    ''' Attaches the two shared handlers with AddHandler rather than Handles clauses. Because so
    ''' many controls feed one method each, any control-specific behaviour inside the handlers has
    ''' to be told apart through the sender argument.
    ''' </summary>
    Private Sub SetEventHandlers()

        ' These are the header inputs. The ALE Yes/No and qualifying/98 percent boxes share the
        ' check box handler with IsAuthoritative. TotalALE and ContactTitle share the text box
        ' handler.
        AddHandler IsAuthoritative.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler TotalALE.TextChanged, AddressOf TextBox_TextChanged
        AddHandler IsALEYes.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler IsALENo.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler IsQualifying.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler Is98percent.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler ContactTitle.TextChanged, AddressOf TextBox_TextChanged

        ' Three check boxes per row are wired: offer Yes, offer No and aggregated group. That is
        ' thirteen rows ("All" plus twelve months), 39 subscriptions in all.
        AddHandler AllEssentialOfferYes.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler AllEssentialOfferNo.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler AllAggregatedGroup.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler JanEssentialOfferYes.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler JanEssentialOfferNo.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler JanAggregatedGroup.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler FebEssentialOfferYes.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler FebEssentialOfferNo.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler FebAggregatedGroup.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler MarEssentialOfferYes.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler MarEssentialOfferNo.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler MarAggregatedGroup.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler AprEssentialOfferYes.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler AprEssentialOfferNo.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler AprAggregatedGroup.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler MayEssentialOfferYes.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler MayEssentialOfferNo.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler MayAggregatedGroup.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler JuneEssentialOfferYes.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler JuneEssentialOfferNo.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler JuneAggregatedGroup.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler JulyEssentialOfferYes.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler JulyEssentialOfferNo.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler JulyAggregatedGroup.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler AugEssentialOfferYes.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler AugEssentialOfferNo.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler AugAggregatedGroup.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler SepEssentialOfferYes.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler SepEssentialOfferNo.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler SepAggregatedGroup.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler OctEssentialOfferYes.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler OctEssentialOfferNo.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler OctAggregatedGroup.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler NovEssentialOfferYes.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler NovEssentialOfferNo.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler NovAggregatedGroup.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler DecEssentialOfferYes.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler DecEssentialOfferNo.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler DecAggregatedGroup.CheckedChanged, AddressOf CheckBox_CheckedChanged

        ' Both count text boxes of each of the thirteen rows go to the text handler, giving 26
        ' subscriptions. The member count and the 4980H entry are wired in the same order within
        ' each row.
        AddHandler AllSection4980hCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler AllALEmemberCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler JanSection4980hCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler JanALEmemberCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler FebSection4980hCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler FebALEmemberCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler MarSection4980hCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler MarALEmemberCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler AprSection4980hCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler AprALEmemberCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler MaySection4980hCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler MayALEmemberCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler JuneSection4980hCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler JuneALEmemberCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler JulySection4980hCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler JulyALEmemberCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler AugSection4980hCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler AugALEmemberCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler SepSection4980hCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler SepALEmemberCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler OctSection4980hCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler OctALEmemberCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler NovSection4980hCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler NovALEmemberCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler DecSection4980hCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler DecALEmemberCount.TextChanged, AddressOf TextBox_TextChanged


        ' Each name box and its matching EIN box are wired as a pair for numbers 36 through 65.
        ' That is 60 subscriptions, matching the thirty entries CopyDataToList reads.
        AddHandler Name36.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN36.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name37.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN37.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name38.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN38.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name39.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN39.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name40.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN40.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name41.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN41.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name42.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN42.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name43.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN43.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name44.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN44.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name45.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN45.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name46.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN46.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name47.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN47.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name48.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN48.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name49.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN49.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name50.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN50.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name51.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN51.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name52.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN52.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name53.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN53.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name54.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN54.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name55.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN55.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name56.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN56.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name57.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN57.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name58.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN58.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name59.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN59.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name60.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN60.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name61.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN61.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name62.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN62.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name63.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN63.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name64.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN64.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name65.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN65.TextChanged, AddressOf TextBox_TextChanged

    End Sub

    ''' <summary>
    ''' Takes a snapshot of the form into Vm for later use. Every list is created anew before it is
    ''' filled, so calling this more than once replaces the previous snapshot instead of appending
    ''' to it. Only the monthly rows and the numbered name/EIN boxes are copied. The "All" row and
    ''' the header inputs are not read here.
    ''' </summary>
    Private Sub CopyDataToList()

        'Build Essential Health Benefit Offer Yes List
        Vm.CheckEssentialList = New List(Of Boolean)
        ' Insert at an index equal to the current count acts like Add, so ascending insertion
        ' keeps index equal to month minus one. For example, index 5 is June. If the order
        ' changed, for instance Insert(1) on the empty list before Insert(0), List.Insert would
        ' throw ArgumentOutOfRangeException.
        Vm.CheckEssentialList.Insert(0, JanEssentialOfferYes.Checked)
        Vm.CheckEssentialList.Insert(1, FebEssentialOfferYes.Checked)
        Vm.CheckEssentialList.Insert(2, MarEssentialOfferYes.Checked)
        Vm.CheckEssentialList.Insert(3, AprEssentialOfferYes.Checked)
        Vm.CheckEssentialList.Insert(4, MayEssentialOfferYes.Checked)
        Vm.CheckEssentialList.Insert(5, JuneEssentialOfferYes.Checked)
        Vm.CheckEssentialList.Insert(6, JulyEssentialOfferYes.Checked)
        Vm.CheckEssentialList.Insert(7, AugEssentialOfferYes.Checked)
        Vm.CheckEssentialList.Insert(8, SepEssentialOfferYes.Checked)
        Vm.CheckEssentialList.Insert(9, OctEssentialOfferYes.Checked)
        Vm.CheckEssentialList.Insert(10, NovEssentialOfferYes.Checked)
        Vm.CheckEssentialList.Insert(11, DecEssentialOfferYes.Checked)

        'Build Essential Health Benefit Offer No List
        Vm.CheckEssentialListNo = New List(Of Boolean)
        ' The No list is filled from separate controls and runs parallel to the Yes list by index.
        ' Nothing here reconciles a month where both or neither of its Yes and No boxes are
        ' checked. Each value is copied exactly as the box stands.
        Vm.CheckEssentialListNo.Insert(0, JanEssentialOfferNo.Checked)
        Vm.CheckEssentialListNo.Insert(1, FebEssentialOfferNo.Checked)
        Vm.CheckEssentialListNo.Insert(2, MarEssentialOfferNo.Checked)
        Vm.CheckEssentialListNo.Insert(3, AprEssentialOfferNo.Checked)
        Vm.CheckEssentialListNo.Insert(4, MayEssentialOfferNo.Checked)
        Vm.CheckEssentialListNo.Insert(5, JuneEssentialOfferNo.Checked)
        Vm.CheckEssentialListNo.Insert(6, JulyEssentialOfferNo.Checked)
        Vm.CheckEssentialListNo.Insert(7, AugEssentialOfferNo.Checked)
        Vm.CheckEssentialListNo.Insert(8, SepEssentialOfferNo.Checked)
        Vm.CheckEssentialListNo.Insert(9, OctEssentialOfferNo.Checked)
        Vm.CheckEssentialListNo.Insert(10, NovEssentialOfferNo.Checked)
        Vm.CheckEssentialListNo.Insert(11, DecEssentialOfferNo.Checked)

        'Build Aggregated Group List
        Vm.CheckGroupList = New List(Of Boolean)
        ' Aggregated-group flags follow the same January-to-December index order. That lets a
        ' consumer line index i up across CheckEssentialList, CheckEssentialListNo and
        ' CheckGroupList.
        Vm.CheckGroupList.Insert(0, JanAggregatedGroup.Checked)
        Vm.CheckGroupList.Insert(1, FebAggregatedGroup.Checked)
        Vm.CheckGroupList.Insert(2, MarAggregatedGroup.Checked)
        Vm.CheckGroupList.Insert(3, AprAggregatedGroup.Checked)
        Vm.CheckGroupList.Insert(4, MayAggregatedGroup.Checked)
        Vm.CheckGroupList.Insert(5, JuneAggregatedGroup.Checked)
        Vm.CheckGroupList.Insert(6, JulyAggregatedGroup.Checked)
        Vm.CheckGroupList.Insert(7, AugAggregatedGroup.Checked)
        Vm.CheckGroupList.Insert(8, SepAggregatedGroup.Checked)
        Vm.CheckGroupList.Insert(9, OctAggregatedGroup.Checked)
        Vm.CheckGroupList.Insert(10, NovAggregatedGroup.Checked)
        Vm.CheckGroupList.Insert(11, DecAggregatedGroup.Checked)

        'Build Total ALE List
        Vm.TotalALEList = New List(Of String)
        ' Member counts are copied as raw text with no parsing or validation. An empty or
        ' non-numeric box still gives an entry at its month's index, so the list always holds
        ' twelve items.
        Vm.TotalALEList.Insert(0, JanALEmemberCount.Text)
        Vm.TotalALEList.Insert(1, FebALEmemberCount.Text)
        Vm.TotalALEList.Insert(2, MarALEmemberCount.Text)
        Vm.TotalALEList.Insert(3, AprALEmemberCount.Text)
        Vm.TotalALEList.Insert(4, MayALEmemberCount.Text)
        Vm.TotalALEList.Insert(5, JuneALEmemberCount.Text)
        Vm.TotalALEList.Insert(6, JulyALEmemberCount.Text)
        Vm.TotalALEList.Insert(7, AugALEmemberCount.Text)
        Vm.TotalALEList.Insert(8, SepALEmemberCount.Text)
        Vm.TotalALEList.Insert(9, OctALEmemberCount.Text)
        Vm.TotalALEList.Insert(10, NovALEmemberCount.Text)
        Vm.TotalALEList.Insert(11, DecALEmemberCount.Text)

        'Build 4980H Section Code List
        Vm.Section4980HList = New List(Of String)
        ' The 4980H entries are also stored as unparsed strings in month order. They line up with
        ' TotalALEList index for index.
        Vm.Section4980HList.Insert(0, JanSection4980hCount.Text)
        Vm.Section4980HList.Insert(1, FebSection4980hCount.Text)
        Vm.Section4980HList.Insert(2, MarSection4980hCount.Text)
        Vm.Section4980HList.Insert(3, AprSection4980hCount.Text)
        Vm.Section4980HList.Insert(4, MaySection4980hCount.Text)
        Vm.Section4980HList.Insert(5, JuneSection4980hCount.Text)
        Vm.Section4980HList.Insert(6, JulySection4980hCount.Text)
        Vm.Section4980HList.Insert(7, AugSection4980hCount.Text)
        Vm.Section4980HList.Insert(8, SepSection4980hCount.Text)
        Vm.Section4980HList.Insert(9, OctSection4980hCount.Text)
        Vm.Section4980HList.Insert(10, NovSection4980hCount.Text)
        Vm.Section4980HList.Insert(11, DecSection4980hCount.Text)

        'Build ALE TRADE OR Business NAME List
        Vm.ALENameList = New List(Of String)

        ' A single TextBox variable is reused for each lookup in the loop. Its value is
        ' overwritten before each use, so nothing carries from one pass to the next.
        Dim NameList As TextBox
        ' The loop runs 0 to 29, giving thirty entries. For example, i = 0 looks up "Name36" and i
        ' = 29 looks up "Name65", so the list index is always the control number minus 36.
        For i = 0 To 29
            ' Controls.Find with searchAllChildren set to True also searches nested containers,
            ' and FirstOrDefault takes the first match. If no control has that name, the result is
            ' Nothing and reading .Text on the next line throws. If the match is not a TextBox,
            ' CType throws InvalidCastException.
            NameList = CType(Controls.Find("Name" & CStr(i + 36), True).FirstOrDefault(), TextBox)
            ' The name text is stored as typed, including an empty value. This keeps ALENameList
            ' at exactly thirty entries in control-number order.
            Vm.ALENameList.Insert(i, NameList.Text)
        Next i

        'Build ALE EIN List
        Vm.ALEEINList = New List(Of String)

        Dim EinList As TextBox
        ' The same mapping is used for EINs, so ALEEINList and ALENameList share indexes. For
        ' example, o = 4 builds "EIN40", which pairs with Name40 at index 4 of the name list.
        For o = 0 To 29
            ' The same lookup rules apply here: a missing EIN control leaves Nothing and the .Text
            ' access fails, and a non-TextBox match fails the CType cast.
            EinList = CType(Controls.Find("EIN" & CStr(o + 36), True).FirstOrDefault(), TextBox)
            ' EIN text is copied unformatted and unvalidated, so any digits or dashes the user
            ' typed reach Vm unchanged.
            Vm.ALEEINList.Insert(o, EinList.Text)
        Next o

    End Sub

End Class
