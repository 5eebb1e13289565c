' Menu click handlers for the MDI host window. Almost every handler first calls CloseForms and
' then goes on only if no MDI child whose lower-cased Name contains "datalist" is still open. The
' shared form-menu handler turns the clicked item's caption into an IrsFormType, makes sure at
' least one filer is loaded and opens a sized DataList child. The other handlers open the
' instructions, tutorial, import, payee-error, rollover, report, print and user-guide windows.
' They all share state through CurrMdiHostVm, which holds the filers, data, software version and
' help-file paths.
Imports System.Linq
Imports LanraNix.Utilities
Imports LanraNix.TaxSoftware.Enums
Imports System.Threading
Imports LanraNix.TaxSoftware.ViewModel
Imports System.Windows.Forms

Partial Friend Class MdiHost
    Inherits Form

#Region "Constructor"
#End Region

#Region "Event Handlers"
    ''' <summary>
    ''' Opens the data-entry list for whichever IRS form menu item was clicked. The handler has no
    ''' Handles clause, so one method can serve every form item, and the sender's caption picks the
    ''' form.
    ''' </summary>
    Private Sub mnuIrsForm_Click(sender As Object, e As EventArgs)
        ' Default window size is 1080 by 630, and only some cases below change the width. For
        ' example, Form1098 keeps 1080 by 630, while Form1099misc opens at 1250 by 630.
        Dim widthWindow = 1080
        Dim heightWindow = 630
        CloseForms()

        Dim tsmi As ToolStripMenuItem = TryCast(sender, ToolStripMenuItem)
        ' If the sender is not a ToolStripMenuItem, the handler shows a diagnostic message and
        ' stops before any form is chosen or opened.
        If tsmi Is Nothing Then
            MsgBox("Message for the programmer: issue found in mnuIrsForm_Click event handler")
            Return
        End If

        ' Filers are reloaded when the list is empty or when BaseVm.BRollover is set, and OrElse
        ' skips the flag when the count is already zero. If the reload returns 0, a critical
        ' message titled with the menu caption is shown and nothing opens.
        If CurrMdiHostVm.Filers.Count = 0 OrElse BaseVm.BRollover Then
            If CurrMdiHostVm.GetFilers() = 0 Then
                MsgBox("You must create at least one payer before you can create a tax form.", MsgBoxStyle.Critical, tsmi.Text)
                Return
            End If
        End If
        Dim eType As IrsFormType
        ' The caption is compared with each enum member's description, so a menu item opens a form
        ' only if its text equals that description exactly. If two descriptions were the same, the
        ' earlier Case would win.
        Select Case tsmi.Text
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1094)
                eType = IrsFormType.Form1094
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1096)
                eType = IrsFormType.Form1096
                widthWindow = 1100
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1097btc)
                eType = IrsFormType.Form1097btc
                widthWindow = 1120
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1098)
                eType = IrsFormType.Form1098
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1098c)
                eType = IrsFormType.Form1098c
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1099c)
                eType = IrsFormType.Form1099c
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1099csa)
                eType = IrsFormType.Form1099csa
                widthWindow = 1100
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1099int)
                eType = IrsFormType.Form1099int
                widthWindow = 1120
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1099misc)
                eType = IrsFormType.Form1099misc
                widthWindow = 1250
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1099Div)
                eType = IrsFormType.Form1099Div
                widthWindow = 1250
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1099g)
                eType = IrsFormType.Form1099g
                widthWindow = 1120
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1099k)
                eType = IrsFormType.Form1099k
                widthWindow = 1160
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1099lts)
                eType = IrsFormType.Form1099lts
                widthWindow = 1120
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1099patr)
                eType = IrsFormType.Form1099patr
                widthWindow = 1110
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1099qa)
                eType = IrsFormType.Form1099qa
                widthWindow = 1120
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1099r)
                eType = IrsFormType.Form1099r
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1099sa)
                eType = IrsFormType.Form1099sa
                widthWindow = 1190
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1100db)
                eType = IrsFormType.Form1100db
                widthWindow = 1100
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1300)
                eType = IrsFormType.Form1300
                widthWindow = 1180
            Case EnumUtil.GetEnumDescription(IrsFormType.Form109500)
                eType = IrsFormType.Form109500
                widthWindow = 1130
            Case EnumUtil.GetEnumDescription(IrsFormType.Form109501)
                eType = IrsFormType.Form109501
                widthWindow = 1110
            Case EnumUtil.GetEnumDescription(IrsFormType.Form109503)
                eType = IrsFormType.Form109503
                widthWindow = 1110
            Case EnumUtil.GetEnumDescription(IrsFormType.Form109504)
                eType = IrsFormType.Form109504
                widthWindow = 1110
            Case EnumUtil.GetEnumDescription(IrsFormType.Form80396)
                eType = IrsFormType.Form80396
                widthWindow = 1120
            Case EnumUtil.GetEnumDescription(IrsFormType.Form8935)
                eType = IrsFormType.Form8935
                widthWindow = 1120
            Case EnumUtil.GetEnumDescription(IrsFormType.Form8955SSA)
                eType = IrsFormType.Form8955SSA
                widthWindow = 1120
            Case EnumUtil.GetEnumDescription(IrsFormType.IrsFiling)
                eType = IrsFormType.IrsFiling
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1094C)
                eType = IrsFormType.Form1094C
                widthWindow = 1100
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1095C)
                eType = IrsFormType.Form1095C
                widthWindow = 1180
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1095B)
                eType = IrsFormType.Form1095B
                widthWindow = 1130
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1094B)
                eType = IrsFormType.Form1094B
                widthWindow = 1100
            Case EnumUtil.GetEnumDescription(IrsFormType.IrsFilingaca)
                eType = IrsFormType.IrsFilingaca
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1099nec)
                eType = IrsFormType.Form1099nec
                widthWindow = 1120
            Case EnumUtil.GetEnumDescription(IrsFormType.FormW2)
                eType = IrsFormType.FormW2
                widthWindow = 1100
            Case EnumUtil.GetEnumDescription(IrsFormType.W2CForm)
                eType = IrsFormType.W2CForm
                widthWindow = 1140
            Case EnumUtil.GetEnumDescription(IrsFormType.IrsFormW3)
                eType = IrsFormType.IrsFormW3
            Case EnumUtil.GetEnumDescription(IrsFormType.IrsFormW3C)
                eType = IrsFormType.IrsFormW3C
            Case EnumUtil.GetEnumDescription(IrsFormType.IrsForm1098E)
                eType = IrsFormType.IrsForm1098E
            Case EnumUtil.GetEnumDescription(IrsFormType.IrsForm1098T)
                eType = IrsFormType.IrsForm1098T
            Case EnumUtil.GetEnumDescription(IrsFormType.IrsForm1099A)
                eType = IrsFormType.IrsForm1099A
            Case EnumUtil.GetEnumDescription(IrsFormType.IrsForm1099B)
                eType = IrsFormType.IrsForm1099B
            Case EnumUtil.GetEnumDescription(IrsFormType.IrsForm1099Cap)
                eType = IrsFormType.IrsForm1099Cap
            Case EnumUtil.GetEnumDescription(IrsFormType.IrsForm1099Ltc)
                eType = IrsFormType.IrsForm1099Ltc
            Case EnumUtil.GetEnumDescription(IrsFormType.IrsForm1099Oid)
                eType = IrsFormType.IrsForm1099Oid
            Case EnumUtil.GetEnumDescription(IrsFormType.IrsForm1099Q)
                eType = IrsFormType.IrsForm1099Q
            Case EnumUtil.GetEnumDescription(IrsFormType.IrsForm1099S)
                eType = IrsFormType.IrsForm1099S
            Case EnumUtil.GetEnumDescription(IrsFormType.IrsFormW2G)
                eType = IrsFormType.IrsFormW2G
            Case EnumUtil.GetEnumDescription(IrsFormType.IrsForm3921)
                eType = IrsFormType.IrsForm3921
            Case EnumUtil.GetEnumDescription(IrsFormType.IrsForm3922)
                eType = IrsFormType.IrsForm3922
            Case EnumUtil.GetEnumDescription(IrsFormType.IrsForm5498)
                eType = IrsFormType.IrsForm5498
            Case EnumUtil.GetEnumDescription(IrsFormType.IrsForm5498Esa)
                eType = IrsFormType.IrsForm5498Esa
            Case EnumUtil.GetEnumDescription(IrsFormType.IrsForm5498Sa)
                eType = IrsFormType.IrsForm5498Sa
            ' Any caption with no matching description calls GoldeMasterMessage and leaves eType
            ' at 0, which skips everything below.
            Case Else
                CurrMdiHostVm.GoldeMasterMessage()
                eType = 0
        End Select

        ' Zero here means no form type was chosen.
        If eType <> 0 Then

            Dim objTutorial = New TutorialOnScreenVm()
            ' When CheckTutorial is true, a tutorial window is shown as well, and both of its tab
            ' controls are set to index 3. That window gets no MdiParent, so it floats outside the
            ' host.
            If objTutorial.CheckTutorial Then

                Dim objFrmTutorialOnscreen As New TutorialOnScreen()
                objFrmTutorialOnscreen.Show()
                objFrmTutorialOnscreen.tabTutorial.SelectedIndex = 3
                objFrmTutorialOnscreen.TabACAguide.SelectedIndex = 3
            End If

            ' The shared DtTax table is cleared before the DataList is built for the new form
            ' type, so rows from an earlier form are not carried over. The thread then pauses the
            ' UI for 100 ms before construction.
            BaseIrsFormVm.DtTax.Clear()
            Thread.Sleep(100)
            Dim frmChild As DataList = New DataList(CurrMdiHostVm, eType)

            frmChild.MdiParent = Me
            ' The check on the host caption is case-sensitive. When the caption contains "ACA",
            ' the list's labels are renamed from payer/recipient wording to company/employee
            ' wording.
            If Me.Text.Contains("ACA") Then
                frmChild.Text = "Company and Employee Selection"
                frmChild.lblCompany.Text = "Company:"
                frmChild.gbxRecipients.Text = "Employees"
                frmChild.lblEmployees.Text = "Employees (forms not ready to file)"
                frmChild.lbReadyToFile.Text = "Employees (forms ready to file)"

            End If
            ' Width and height are set before Show, so the child first appears at the size chosen
            ' in the Select Case.
            frmChild.Width = widthWindow
            frmChild.Height = heightWindow
            frmChild.Show()
            ' The follow-up depends on substrings of the caption, checked after the list is
            ' visible. Any caption containing "1096" shows usage steps. Otherwise a caption
            ' containing "W-2C" (case-sensitive) opens the correction notice as a modal dialog
            ' centered on the host.
            If tsmi.Text.Contains("1096") Then
                MsgBox("1.Select your Payer/Company from the list on the left." + vbCrLf + "2.Choose the Tax Form for which you want to view the 1096 Summary from the boxes below.", MsgBoxStyle.Information, "Reminder")
            ElseIf tsmi.Text.Contains("W-2C") Then
                Dim frmNotice = New CorrectionFormNotice(CurrMdiHostVm)
                frmNotice.StartPosition = FormStartPosition.CenterParent
                frmNotice.ShowDialog()
            End If

            ' FlushMemory runs only after the child is shown and any notice dialog has been
            ' closed.
            FlushMemory()

        End If

    End Sub

    ''' <summary>
    ''' Shows the instructions modally and disposes the dialog afterwards, because a form closed
    ''' after ShowDialog is not disposed automatically.
    ''' </summary>
    Private Sub mnuInstructions_Click(sender As Object, e As EventArgs) Handles mnuInstructions.Click
        CloseForms()
        ' The query counts MDI children whose lower-cased Name contains "datalist". If one is
        ' still open after CloseForms, the handler does nothing.
        If (From child In Me.MdiChildren Where child.Name.ToLower.Contains("datalist") Select 1).Count <= 0 Then
            Dim objInstructions As New Instructions()
            objInstructions.ShowDialog()
            objInstructions.Dispose()
        End If
    End Sub

    Private Sub mnuTutorial_Click(sender As Object, e As EventArgs) Handles mnuTutorial.Click
        CloseForms()
        If (From child In Me.MdiChildren Where child.Name.ToLower.Contains("datalist") Select 1).Count <= 0 Then
            ' An existing TutorialOnScreen among the MDI children is shown again instead of
            ' creating another one. In that case the preparer flag below is not updated.
            Dim form = MdiChildren.FirstOrDefault(Function(f) TypeOf f Is TutorialOnScreen)
            If form IsNot Nothing Then
                form.Show()
                Return
            End If
            Dim objTutorial = New TutorialOnScreen

            objTutorial.Show()
            Dim strSQL As String
            Dim Activated As String = "TRUE"
            ' The statement has no WHERE clause, so it sets hasTutorials to 'TRUE' on every
            ' Preparer row each time a new tutorial window is opened.
            strSQL = "UPDATE Preparer SET hasTutorials = '" & Activated & "'"

            CurrMdiHostVm.UpdateDetails(strSQL)
        End If

    End Sub

    Private Sub mnuImportCurrentYear_Click(sender As Object, e As EventArgs) Handles mnuImportCurrentYear.Click
        CloseForms()
        If (From child In Me.MdiChildren Where child.Name.ToLower.Contains("datalist") Select 1).Count <= 0 Then
            ' Filers and data are loaded before the import dialog opens. If the filer list is
            ' still empty after GetData, GetFilers is called a second time.
            CurrMdiHostVm.GetFilers()
            CurrMdiHostVm.GetData()
            If CurrMdiHostVm.Filers.Count = 0 Then
                CurrMdiHostVm.GetFilers()
            End If

            ' The import dialog gets the shared view model and Nothing as its second argument. It
            ' runs modally and is disposed when it closes.
            Dim frmExcel = New ExcelImport(CurrMdiHostVm, Nothing)
            frmExcel.ShowDialog()
            frmExcel.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Shows the payee error list modally on the shared view model and disposes it on close.
    ''' </summary>
    Private Sub mnuPayeeErr_Click(sender As Object, e As EventArgs) Handles mnuPayeeErr.Click
        CloseForms()
        If (From child In Me.MdiChildren Where child.Name.ToLower.Contains("datalist") Select 1).Count <= 0 Then
            Dim frmPayeeErr As New PayeesErr(CurrMdiHostVm)
            frmPayeeErr.ShowDialog()
            frmPayeeErr.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other handlers, rollover runs without the "datalist" guard. For the ACA version,
    ''' the two option captions are replaced with the view model's company-oriented texts before the
    ''' dialog opens.
    ''' </summary>
    Private Sub mnuImportLastYear_Click(sender As Object, e As EventArgs) Handles mnuImportLastYear.Click
        CloseForms()
        Dim frmRollover As New RollOverData
        If CurrMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.Aca Then
            frmRollover.optAllCompanies.Text = CurrMdiHostVm.AcaRollDataAllCompanies
            frmRollover.optSingleCompany.Text = CurrMdiHostVm.AcaRollDataSingleCompany
        End If
        frmRollover.ShowDialog()
    End Sub


    ''' <summary>
    ''' Data is reloaded before the reports window is built. Any exception from the reload or from
    ''' the window is shown as an information message titled "Reports List", and no report window is
    ''' left open.
    ''' </summary>
    Private Sub mnuPayerInfo_Click(sender As Object, e As EventArgs) Handles mnuPayerInfo.Click
        CloseForms()
        If (From child In Me.MdiChildren Where child.Name.ToLower.Contains("datalist") Select 1).Count <= 0 Then
            Try
                CurrMdiHostVm.GetData()

                Dim frmReports As New Reports(CurrMdiHostVm)

                frmReports.ShowDialog()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Information, "Reports List")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The wait cursor covers the update and connectivity checks. A downloaded update runs the
    ''' updater only if the user clicks OK. Otherwise, when WillCheckInternetConnection is set, a
    ''' missing connection only produces a reminder and printing still continues.
    ''' </summary>
    Private Sub mnuTaxPrint_Click(sender As Object, e As EventArgs) Handles mnuTaxPrint.Click
        Cursor = Cursors.WaitCursor

        If CheckUpdater() = UpdaterStatus.Downloaded Then
            If MsgBox(GetProductName() & " has new update ready to install. Click " & Chr(34) & "OK" & Chr(34) & " to close the application and install the update. " & vbNewLine & vbNewLine & "Note: The application needs to be updated to print/view the forms.", MsgBoxStyle.OkCancel, "New version found") = MsgBoxResult.Ok Then
                RunUpdater(GetUpdater())
            End If
        Else
            If CurrMdiHostVm.WillCheckInternetConnection Then
                If Not CurrMdiHostVm.IsInternetConnected() Then

                    MsgBox("You must have Internet Access to ensure that you have the latest updates." & vbCrLf & vbCrLf & "If you have further questions, please contact customer support.", MsgBoxStyle.Information, "Reminder")
                End If
            End If
        End If
        ' Child forms are closed and the cursor is reset only after the checks, so the cursor
        ' stays busy while they run.
        CloseForms()
        Cursor = Cursors.Default

        ' An existing TaxPrint child is shown again if one exists, and otherwise a new one is
        ' created. In both cases the tutorial check follows and opens its tabs at index 4.
        If (From child In Me.MdiChildren Where child.Name.ToLower.Contains("datalist") Select 1).Count <= 0 Then
            Dim form = MdiChildren.FirstOrDefault(Function(f) TypeOf f Is TaxPrint)
            If form IsNot Nothing Then
                form.Show()
            Else
                Dim frmTaxPrint As New TaxPrint(CurrMdiHostVm)

                frmTaxPrint.Show()
            End If
            Dim objTutorial = New TutorialOnScreenVm()
            If objTutorial.CheckTutorial Then

                Dim objFrmTutorialOnscreen As New TutorialOnScreen()
                objFrmTutorialOnscreen.Show()
                objFrmTutorialOnscreen.tabTutorial.SelectedIndex = 4
                objFrmTutorialOnscreen.TabACAguide.SelectedIndex = 4
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only closes the open child forms; nothing else is opened.
    ''' </summary>
    Private Sub mnuTaxPrinter_Click(sender As Object, e As EventArgs) Handles mnuTaxPrinter.Click
        CloseForms()
    End Sub

    ''' <summary>
    ''' Chooses the help PDF by software version. Aca uses HelpFileAca and Classic uses Helpfile,
    ''' while any other version falls through to HelpfileTfp.
    ''' </summary>
    Private Sub mnuUserGuide_Click(sender As Object, e As EventArgs) Handles mnuUserGuide.Click
        CloseForms()
        If (From child In Me.MdiChildren Where child.Name.ToLower.Contains("datalist") Select 1).Count <= 0 Then
            Dim pdfPath As String
            If CurrMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.Aca Then
                pdfPath = CurrMdiHostVm.HelpFileAca
            ElseIf CurrMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.Classic Then
                pdfPath = CurrMdiHostVm.Helpfile
            Else

                pdfPath = CurrMdiHostVm.HelpfileTfp
            End If
            ' The help file path is taken relative to the application's install folder; the PDF
            ' opens in the desktop's viewer (Mono's Help.ShowHelp does nothing).
            ShellUtil.Open(My.Application.Info.DirectoryPath & "\" & pdfPath)
            ' The cursor is reset after the viewer has been asked to open the file.
            Cursor = Cursors.Default
        End If
    End Sub
#End Region



End Class
