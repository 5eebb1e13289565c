' Configures the shared MdiHost window for the LSL, TFP or ACA layout by showing, hiding, enabling
' and disabling its menu and popup items, swapping its icon and background image, and setting
' tooltip and caption text. Each Menu* method stands alone: it applies its layout, then queries
' the database named by the TaxSoftwareConnection connection string and sets the e-file menu
' states from the IsUsed and PartnerWebsite columns of the first row returned. The methods only
' write properties on MdiHost, so the last one called decides the final state. Some items one
' layout hides, such as mnu1098E, are never set visible by any method here, so switching layouts
' on the same window does not bring them back. The *MenuList methods tie both Enabled and Visible
' of a menu group to a single flag.
Imports LanraNix.TaxSoftware.Enums
Imports System.Configuration
Imports LanraNix.Utilities

''' <summary>
''' Holds no fields; every method reads and writes MdiHost directly, so any instance can be used,
''' and calling the same method twice gives the same result.
''' </summary>
Public Class MenuBuilder

  Public Sub New(ApplicationPermission As ApplicationPermissionEnum)
  End Sub

  ''' <summary>
  ''' Keeps the full form menus, hides the FTE calculator, applies the LSL branding, and then sets
  ''' the e-file items and the 1095-B/1095-C tooltips.
  ''' </summary>
  Public Sub MenuLsl()
    ' The ACA layout turns this calculator on, so the LSL layout must turn it off explicitly to
    ' undo a previous MenuAca call.
    MdiHost.FTECalculator.Enabled = False
    MdiHost.FTECalculator.Visible = False
    MdiHost.Icon = My.Resources.Resources.LSL_App
    MdiHost.BackgroundImage = My.Resources.Resources.LSL_Background
    ' If no connection string has this name, the lookup returns Nothing and ToString throws, so
    ' the method stops before any e-file item is touched.
    Dim connStr As String = ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString
    ' The query result must contain at least one table with at least one row, and that row needs
    ' IsUsed and PartnerWebsite columns. If any of these is missing, the indexing below throws.
    Dim ds As DataSet = DbUtils.ExecuteSqLiteDataset(connStr, QueryBuilder.GetPreparer)
    ' Only the exact text "True" counts as used. A Boolean column formats that way, while DBNull
    ' formats as an empty string and falls to the Else branch. The used state disables the account
    ' item and enables the filing items; the unused state does the reverse.
    If ds.Tables(0).Rows(0)("IsUsed").ToString = "True" Then
      If Not String.IsNullOrEmpty(ds.Tables(0).Rows(0)("IsUsed").ToString) Then
        MdiHost.mnuEfileAccount.Enabled = False
        MdiHost.mnuElectronicFiling.Enabled = True
        MdiHost.mnuEfileProgress.Enabled = True
        MdiHost.mnuEfileSite.Enabled = True
        MdiHost.mnuEfileSettings.Enabled = True
      Else
        MdiHost.mnuEfileAccount.Enabled = True
        MdiHost.mnuElectronicFiling.Enabled = False
        MdiHost.mnuEfileProgress.Enabled = False
        MdiHost.mnuEfileSite.Enabled = False
        MdiHost.mnuEfileSettings.Enabled = False
      End If
    Else
      MdiHost.mnuEfileAccount.Enabled = True
      MdiHost.mnuElectronicFiling.Enabled = False
      MdiHost.mnuEfileProgress.Enabled = False
      MdiHost.mnuEfileSite.Enabled = False
      MdiHost.mnuEfileSettings.Enabled = False
    End If

    ' This check runs after the IsUsed block and overrides its result for Progress, Site and
    ' Settings. Example: IsUsed "True" with an empty or DBNull PartnerWebsite leaves
    ' ElectronicFiling enabled but disables those three items. IsUsed "False" with a website set
    ' leaves ElectronicFiling disabled but enables them.
    If Not String.IsNullOrEmpty(ds.Tables(0).Rows(0)("PartnerWebsite").ToString()) Then
      MdiHost.mnuEfileProgress.Enabled = True
      MdiHost.mnuEfileSite.Enabled = True
      MdiHost.mnuEfileSettings.Enabled = True
    Else
      MdiHost.mnuEfileProgress.Enabled = False
      MdiHost.mnuEfileSite.Enabled = False
      MdiHost.mnuEfileSettings.Enabled = False
    End If
#Region "Hyperlink Definition - LSL"
    ' The vbCrLf pieces force line breaks, because menu tooltips do not wrap long text on their
    ' own. The closing sentence differs from the ACA text, which says the form can be e-filed.
    Dim mnuTooltip As String
    mnuTooltip = "Use Form 1095-B to report certain information to the IRS and to taxpayers " & vbCrLf
    mnuTooltip = mnuTooltip & "about individuals who are covered by minimum essential coverage and " & vbCrLf
    mnuTooltip = mnuTooltip & "therefore are not liable for the individual shared responsibility payment."
    mnuTooltip = mnuTooltip & vbCrLf & vbCrLf & "This form can't be e-filed through the software." & vbCrLf

    Dim mnuTooltip1 As String
    mnuTooltip1 = "Employers with 50 or more full-time employees " & vbCrLf
    mnuTooltip1 = mnuTooltip1 & "(including full-time equivalent employees) use Form 1095-C to report " & vbCrLf
    mnuTooltip1 = mnuTooltip1 & "the information required under sections 6055 and 6056 about offers of " & vbCrLf
    mnuTooltip1 = mnuTooltip1 & "health coverage and enrollment in health coverage for their employees. " & vbCrLf
    mnuTooltip1 = mnuTooltip1 & "Form 1095-C is used to report information about each employee. " & vbCrLf
    mnuTooltip1 = mnuTooltip1 & "Form 1095-C is also used in determining the eligibility of employees for the premium tax credit. " & vbCrLf
    mnuTooltip1 = mnuTooltip1 & "Employers that offer employer-sponsored self-insured coverage also use Form 1095-C to report " & vbCrLf
    mnuTooltip1 = mnuTooltip1 & "information to the IRS and to employees about individuals who have minimum essential coverage " & vbCrLf
    mnuTooltip1 = mnuTooltip1 & "liable for the individual under the employer plan and therefore are not " & vbCrLf
    mnuTooltip1 = mnuTooltip1 & "shared responsibility payment for the months that they are covered under the plan."
    mnuTooltip1 = mnuTooltip1 & vbCrLf & vbCrLf & "This form can't be e-filed through the software." & vbCrLf

    ' The same two strings go to both the menu items and the popup items, so hovering over either
    ' entry point shows identical text.
    MdiHost.mnu1095B.ToolTipText = mnuTooltip
    MdiHost.mnu1095C.ToolTipText = mnuTooltip1
    MdiHost.popup1095B.ToolTipText = mnuTooltip
    MdiHost.popup1095C.ToolTipText = mnuTooltip1
#End Region
  End Sub

  ''' <summary>
  ''' Strips the menus down for the TFP layout by hiding the FTE calculator, the ACA entry, most
  ''' information-return forms and their popup copies, plus several separators. It then applies the
  ''' TFP branding and sets the e-file items the same way MenuLsl does.
  ''' </summary>
  Public Sub MenuTfp()
    ' Each item is set both disabled and invisible, so its shortcut keys cannot open it while
    ' hidden.
    MdiHost.FTECalculator.Enabled = False
    MdiHost.FTECalculator.Visible = False
    MdiHost.mnuACA.Visible = False
    MdiHost.mnuSepTax7.Enabled = False
    MdiHost.mnuACA.Enabled = False
    MdiHost.mnuSepTax7.Visible = False
    MdiHost.mnuACA.Visible = False

#Region "mnu1098E.Enabled = False"
    MdiHost.mnu1098E.Enabled = False
    MdiHost.mnu1098E.Visible = False
    MdiHost.mnu1099A.Enabled = False
    MdiHost.mnu1099A.Visible = False
    MdiHost.mnu1099Cap.Enabled = False
    MdiHost.mnu1099Cap.Visible = False
    MdiHost.mnu1099G.Enabled = False
    MdiHost.mnu1099G.Visible = False
    MdiHost.mnu1099Ltc.Enabled = False
    MdiHost.mnu1099Ltc.Visible = False
    MdiHost.mnu1099Oid.Enabled = False
    MdiHost.mnu1099Oid.Visible = False
    MdiHost.mnu1099Patr.Enabled = False
    MdiHost.mnu1099Patr.Visible = False
    MdiHost.mnu1099Q.Enabled = False
    MdiHost.mnu1099Q.Visible = False
    MdiHost.mnu1099Sa.Enabled = False
    MdiHost.mnu1099Sa.Visible = False
    MdiHost.mnuW2g.Enabled = False
    MdiHost.mnuW2g.Visible = False
    MdiHost.mnu3921.Enabled = False
    MdiHost.mnu3921.Visible = False
    MdiHost.mnu3922.Enabled = False
    MdiHost.mnu3922.Visible = False
    MdiHost.mnu5498.Enabled = False
    MdiHost.mnu5498.Visible = False
    MdiHost.mnu5498Esa.Enabled = False
    MdiHost.mnu5498Esa.Visible = False
    MdiHost.mnu5498sa.Enabled = False
    MdiHost.mnu5498sa.Visible = False
    MdiHost.LSLmnuSepTax1.Visible = False
    MdiHost.mnuW2c.Enabled = False
    MdiHost.mnuW2c.Visible = False
    MdiHost.mnuW3C.Enabled = False
    MdiHost.mnuW3C.Visible = False
#End Region

    ' Hiding these separators keeps the shortened menu from showing empty divider lines where the
    ' hidden groups used to be.
    MdiHost.mnuSepTax3.Visible = False
    MdiHost.mnuSepTax4.Visible = False
    MdiHost.mnuSepTax5.Visible = False
    MdiHost.mnuSepTax6.Visible = False
    MdiHost.mnuDivider5.Visible = False
    MdiHost.mnuUpgradeToXL.Visible = False
#Region "New ToolBar Visible"
    ' The popup items mirror the menu items hidden above. Both sets must be hidden, or the forms
    ' would stay reachable from the toolbar popup.
    MdiHost.popup1094B.Enabled = False
    MdiHost.popup1094B.Visible = False
    MdiHost.popup1094C.Enabled = False
    MdiHost.popup1094C.Visible = False
    MdiHost.popup1095B.Enabled = False
    MdiHost.popup1095B.Visible = False
    MdiHost.popup1095C.Enabled = False
    MdiHost.popup1095C.Visible = False
    MdiHost.popup1098E.Enabled = False
    MdiHost.popup1098E.Visible = False
    MdiHost.popup1099A.Enabled = False
    MdiHost.popup1099A.Visible = False
    MdiHost.popup1099Cap.Enabled = False
    MdiHost.popup1099Cap.Visible = False
    MdiHost.popup1099G.Enabled = False
    MdiHost.popup1099G.Visible = False
    MdiHost.popup1099Ltc.Enabled = False
    MdiHost.popup1099Ltc.Visible = False
    MdiHost.popup1099Oid.Enabled = False
    MdiHost.popup1099Oid.Visible = False
    MdiHost.popup1099Patr.Enabled = False
    MdiHost.popup1099Patr.Visible = False
    MdiHost.popup1099Q.Enabled = False
    MdiHost.popup1099Q.Visible = False
    MdiHost.popup1099Sa.Enabled = False
    MdiHost.popup1099Sa.Visible = False
    MdiHost.popupW2g.Enabled = False
    MdiHost.popupW2g.Visible = False
    MdiHost.popup3921.Enabled = False
    MdiHost.popup3921.Visible = False
    MdiHost.popup3922.Enabled = False
    MdiHost.popup3922.Visible = False
    MdiHost.popup5498.Enabled = False
    MdiHost.popup5498.Visible = False
    MdiHost.popup5498Esa.Enabled = False
    MdiHost.popup5498Esa.Visible = False
    MdiHost.popup5498Sa.Enabled = False
    MdiHost.popup5498Sa.Visible = False
    MdiHost.popupW2c.Enabled = False
    MdiHost.popupW2c.Visible = False
    MdiHost.popupW3c.Enabled = False
    MdiHost.popupW3c.Visible = False
    MdiHost.mnuACA.Visible = False
#End Region

    'ToolBar Visibility

    MdiHost.ToolStripMenuItemACA.Visible = False
    ' The separators between the hidden toolbar groups are hidden too, so no adjacent dividers are
    ' left behind.
    MdiHost.ToolStripSeparator3.Visible = False
    MdiHost.ToolStripSeparator4.Visible = False
    MdiHost.ToolStripSeparator5.Visible = False
    MdiHost.ToolStripSeparator6.Visible = False

    ' Icon and background come from embedded project resources, so a missing resource shows up at
    ' build time rather than at run time.
    MdiHost.Icon = My.Resources.Resources.TFP_App
    MdiHost.BackgroundImage = My.Resources.Resources.TFP_background

    ' This reads the same connection and query as MenuLsl, with the same rules: the first row must
    ' exist, and PartnerWebsite overrides IsUsed for Progress, Site and Settings.
    Dim connStr As String = ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString
    Dim ds As DataSet = DbUtils.ExecuteSqLiteDataset(connStr, QueryBuilder.GetPreparer)
    If ds.Tables(0).Rows(0)("IsUsed").ToString = "True" Then
      If Not String.IsNullOrEmpty(ds.Tables(0).Rows(0)("IsUsed").ToString) Then
        MdiHost.mnuEfileAccount.Enabled = False
        MdiHost.mnuElectronicFiling.Enabled = True
        MdiHost.mnuEfileProgress.Enabled = True
        MdiHost.mnuEfileSite.Enabled = True
        MdiHost.mnuEfileSettings.Enabled = True
      Else
        MdiHost.mnuEfileAccount.Enabled = True
        MdiHost.mnuElectronicFiling.Enabled = False
        MdiHost.mnuEfileProgress.Enabled = False
        MdiHost.mnuEfileSite.Enabled = False
        MdiHost.mnuEfileSettings.Enabled = False
      End If
    Else
      MdiHost.mnuEfileAccount.Enabled = True
      MdiHost.mnuElectronicFiling.Enabled = False
      MdiHost.mnuEfileProgress.Enabled = False
      MdiHost.mnuEfileSite.Enabled = False
      MdiHost.mnuEfileSettings.Enabled = False
    End If

    If Not String.IsNullOrEmpty(ds.Tables(0).Rows(0)("PartnerWebsite").ToString()) Then
      MdiHost.mnuEfileProgress.Enabled = True
      MdiHost.mnuEfileSite.Enabled = True
      MdiHost.mnuEfileSettings.Enabled = True
    Else
      MdiHost.mnuEfileProgress.Enabled = False
      MdiHost.mnuEfileSite.Enabled = False
      MdiHost.mnuEfileSettings.Enabled = False
    End If
  End Sub

  ''' <summary>
  ''' Builds the ACA layout by showing the FTE calculator and hiding the 1096/W-3 summaries and
  ''' every employment and non-employment form. It renames the data and print menus for companies
  ''' and employees, sets tooltips saying 1095-B/C can be e-filed, and finally sets the e-file items
  ''' from the database.
  ''' </summary>
  Public Sub MenuAca()
    ' This is the only method here that makes the calculator visible, so MenuLsl and MenuTfp both
    ' hide it again.
    MdiHost.FTECalculator.Enabled = True
    MdiHost.FTECalculator.Visible = True
#Region "Disable 1096 and W-3"
    ' W-3C is hidden along with W-3 and 1096, since none of these summary forms is offered in this
    ' layout.
    MdiHost.mnu1096.Enabled = False
    MdiHost.mnu1096.Visible = False
    MdiHost.mnuW3.Enabled = False
    MdiHost.mnuW3.Visible = False
    MdiHost.mnuW3C.Enabled = False
    MdiHost.mnuW3C.Visible = False
#End Region

#Region "Disable Menu items column"
    ' The hidden items here are wider than in MenuTfp: they also include 1098, 1098-T, 1099-B,
    ' 1099-DIV, 1099-INT, 1099-MISC, 1099-R, 1099-S, W-2 and both form-group headers.
    MdiHost.mnu1098.Enabled = False
    MdiHost.mnu1098.Visible = False
    MdiHost.mnu1098E.Enabled = False
    MdiHost.mnu1098E.Visible = False
    MdiHost.mnu1098T.Enabled = False
    MdiHost.mnu1098T.Visible = False
    MdiHost.mnu1099A.Enabled = False
    MdiHost.mnu1099A.Visible = False
    MdiHost.mnu1099B.Enabled = False
    MdiHost.mnu1099B.Visible = False
    MdiHost.mnu1099C.Enabled = False
    MdiHost.mnu1099C.Visible = False
    MdiHost.mnu1099Cap.Enabled = False
    MdiHost.mnu1099Cap.Visible = False
    MdiHost.mnu1099Div.Enabled = False
    MdiHost.mnu1099Div.Visible = False
    MdiHost.mnu1099G.Enabled = False
    MdiHost.mnu1099G.Visible = False
    MdiHost.mnu1099Int.Enabled = False
    MdiHost.mnu1099Int.Visible = False
    MdiHost.mnu1099Ltc.Enabled = False
    MdiHost.mnu1099Ltc.Visible = False
    MdiHost.mnu1099misc.Enabled = False
    MdiHost.mnu1099misc.Visible = False
    MdiHost.mnu1099Oid.Enabled = False
    MdiHost.mnu1099Oid.Visible = False
    MdiHost.mnu1099Patr.Enabled = False
    MdiHost.mnu1099Patr.Visible = False
    MdiHost.mnu1099Q.Enabled = False
    MdiHost.mnu1099Q.Visible = False
    MdiHost.mnu1099R.Enabled = False
    MdiHost.mnu1099R.Visible = False
    MdiHost.mnu1099S.Enabled = False
    MdiHost.mnu1099S.Visible = False
    MdiHost.mnu1099Sa.Enabled = False
    MdiHost.mnu1099Sa.Visible = False
    MdiHost.mnuW2g.Enabled = False
    MdiHost.mnuW2g.Visible = False
    MdiHost.mnu3921.Enabled = False
    MdiHost.mnu3921.Visible = False
    MdiHost.mnu3922.Enabled = False
    MdiHost.mnu3922.Visible = False
    MdiHost.mnu5498.Enabled = False
    MdiHost.mnu5498.Visible = False
    MdiHost.mnu5498Esa.Enabled = False
    MdiHost.mnu5498Esa.Visible = False
    MdiHost.mnu5498sa.Enabled = False
    MdiHost.mnu5498sa.Visible = False
    MdiHost.mnuW2.Enabled = False
    MdiHost.mnuW2.Visible = False
    MdiHost.mnuW2c.Enabled = False
    MdiHost.mnuW2c.Visible = False
    MdiHost.mnuNonEmpForm.Visible = False
    MdiHost.mnuSepTax1.Visible = False
    MdiHost.mnuSepTax2.Visible = False
    MdiHost.mnuSepTax3.Visible = False
    MdiHost.mnuSepTax4.Visible = False
    MdiHost.mnuSepTax5.Visible = False
    MdiHost.mnuEmpForms.Visible = False
    MdiHost.mnuSepTax6.Visible = False
    MdiHost.mnuDivider5.Visible = False
    MdiHost.mnuUpgradeToXL.Visible = False
#End Region

    'ToolBar Visibility
    MdiHost.ToolStripMenuItemEmp.Visible = False
    ' The toolbar group items and most separators are hidden so that only the ACA group remains on
    ' the toolbar.
    MdiHost.ToolStripMenuItemNonEmp.Visible = False
    MdiHost.ToolStripMenuItemNonEmp.Visible = False
    MdiHost.ToolStripMenuItemEmp.Visible = False
    MdiHost.ToolStripSeparator1.Visible = False
    MdiHost.ToolStripSeparator2.Visible = False
    MdiHost.ToolStripSeparator3.Visible = False
    MdiHost.ToolStripSeparator4.Visible = False
    MdiHost.ToolStripSeparator6.Visible = False

    ' The ACA branding replaces whatever icon and background an earlier call left on the window.
    MdiHost.Icon = My.Resources.Resources.ACA_App
    MdiHost.BackgroundImage = My.Resources.Resources.ACA_Background

    ' Every e-file item starts disabled here, but the database block below overwrites all five. In
    ' practice the lasting effect of this group is that mnuBenefit becomes enabled.
    MdiHost.mnuEfileAccount.Enabled = False
    MdiHost.mnuElectronicFiling.Enabled = False
    MdiHost.mnuEfileProgress.Enabled = False
    MdiHost.mnuEfileSite.Enabled = False
    MdiHost.mnuEfileSettings.Enabled = False
    MdiHost.mnuBenefit.Enabled = True

#Region "ACA ONLY"
    ' In a menu caption a doubled ampersand shows as one literal ampersand, while a single one
    ' would mark the next letter as an access key. Example: "Companies && Employees" displays as
    ' "Companies & Employees".
    MdiHost.mnuData.Text = "Companies && Employees"
    MdiHost.mnuManageFilersAndRecipients.Text = "Manage Companies && Employees"
    MdiHost.mnuPayerRecipients.Text = "Company/Employees Report"
    MdiHost.mnuTaxForm.Text = "Forms"
    MdiHost.mnuTaxPrint.Text = "Print ACA Forms"
    ' The totals menu is hidden rather than renamed, so the ACA layout has no totals entry.
    MdiHost.mnuTotals.Visible = False
#End Region

    ' The same doubled ampersand rule applies, so this caption displays "Company & Employee".
    MdiHost.mnuImportLastYear.Text = "Import Prior Year Company && Employee Data"

#Region "Hyperlink Definition - ACA"
    Dim mnuTooltip As String
    mnuTooltip = "Use Form 1095-B to report certain information to the IRS and to taxpayers " & vbCrLf
    mnuTooltip = mnuTooltip & "about individuals who are covered by minimum essential coverage and " & vbCrLf
    mnuTooltip = mnuTooltip & "therefore are not liable for the individual shared responsibility payment."
    ' Only this last sentence differs from the LSL tooltip text. Keep the two versions in sync if
    ' the descriptive lines change.
    mnuTooltip = mnuTooltip & vbCrLf & vbCrLf & "This form can be e-filed through the software." & vbCrLf

    Dim mnuTooltip1 As String
    mnuTooltip1 = "Employers with 50 or more full-time employees " & vbCrLf
    mnuTooltip1 = mnuTooltip1 & "(including full-time equivalent employees) use Form 1095-C to report " & vbCrLf
    mnuTooltip1 = mnuTooltip1 & "the information required under sections 6055 and 6056 about offers of " & vbCrLf
    mnuTooltip1 = mnuTooltip1 & "health coverage and enrollment in health coverage for their employees. " & vbCrLf
    mnuTooltip1 = mnuTooltip1 & "Form 1095-C is used to report information about each employee. " & vbCrLf
    mnuTooltip1 = mnuTooltip1 & "Form 1095-C is also used in determining the eligibility of employees for the premium tax credit. " & vbCrLf
    mnuTooltip1 = mnuTooltip1 & "Employers that offer employer-sponsored self-insured coverage also use Form 1095-C to report " & vbCrLf
    mnuTooltip1 = mnuTooltip1 & "information to the IRS and to employees about individuals who have minimum essential coverage " & vbCrLf
    mnuTooltip1 = mnuTooltip1 & "liable for the individual under the employer plan and therefore are not " & vbCrLf
    mnuTooltip1 = mnuTooltip1 & "shared responsibility payment for the months that they are covered under the plan."
    mnuTooltip1 = mnuTooltip1 & vbCrLf & vbCrLf & "This form can be e-filed through the software." & vbCrLf

    ' This overwrites any tooltip that MenuLsl set earlier on the same four items.
    MdiHost.mnu1095B.ToolTipText = mnuTooltip
    MdiHost.mnu1095C.ToolTipText = mnuTooltip1
    MdiHost.popup1095B.ToolTipText = mnuTooltip
    MdiHost.popup1095C.ToolTipText = mnuTooltip1
#End Region

    ' The e-file state is computed last, so the database decides the final Enabled values no
    ' matter what the defaults set above were.
    Dim connStr As String = ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString
    Dim ds As DataSet = DbUtils.ExecuteSqLiteDataset(connStr, QueryBuilder.GetPreparer)
    ' These are the same rules as in the other layouts: "True" selects the used state, and a
    ' non-empty PartnerWebsite then turns Progress, Site and Settings on, while an empty one turns
    ' them off.
    If ds.Tables(0).Rows(0)("IsUsed").ToString = "True" Then
      If Not String.IsNullOrEmpty(ds.Tables(0).Rows(0)("IsUsed").ToString) Then
        MdiHost.mnuEfileAccount.Enabled = False
        MdiHost.mnuElectronicFiling.Enabled = True
        MdiHost.mnuEfileProgress.Enabled = True
        MdiHost.mnuEfileSite.Enabled = True
        MdiHost.mnuEfileSettings.Enabled = True
      Else
        MdiHost.mnuEfileAccount.Enabled = True
        MdiHost.mnuElectronicFiling.Enabled = False
        MdiHost.mnuEfileProgress.Enabled = False
        MdiHost.mnuEfileSite.Enabled = False
        MdiHost.mnuEfileSettings.Enabled = False
      End If
    Else
      MdiHost.mnuEfileAccount.Enabled = True
      MdiHost.mnuElectronicFiling.Enabled = False
      MdiHost.mnuEfileProgress.Enabled = False
      MdiHost.mnuEfileSite.Enabled = False
      MdiHost.mnuEfileSettings.Enabled = False
    End If

    ' DBNull.ToString yields an empty string, so a null PartnerWebsite takes the disabling branch
    ' rather than throwing.
    If Not String.IsNullOrEmpty(ds.Tables(0).Rows(0)("PartnerWebsite").ToString()) Then
      MdiHost.mnuEfileProgress.Enabled = True
      MdiHost.mnuEfileSite.Enabled = True
      MdiHost.mnuEfileSettings.Enabled = True
    Else
      MdiHost.mnuEfileProgress.Enabled = False
      MdiHost.mnuEfileSite.Enabled = False
      MdiHost.mnuEfileSettings.Enabled = False
    End If
  End Sub


#Region " Old Top Menu bar "
  ''' <summary>
  ''' Shows or hides the four ACA form items of the top menu as a group. The flag is only read,
  ''' never assigned.
  ''' </summary>
  Public Sub AcaMenuList(ByRef bEnabled As Boolean)
    ' Top Menu
    MdiHost.acaMnu1095B.Enabled = bEnabled
    MdiHost.acaMnu1095C.Enabled = bEnabled
    MdiHost.acaMnu1094B.Enabled = bEnabled
    MdiHost.acaMnu1094C.Enabled = bEnabled

    ' Visibility follows the same flag as Enabled, so a hidden item is also disabled and a visible
    ' one is always clickable.
    MdiHost.acaMnu1095B.Visible = bEnabled
    MdiHost.acaMnu1095C.Visible = bEnabled
    MdiHost.acaMnu1094B.Visible = bEnabled
    MdiHost.acaMnu1094C.Visible = bEnabled
  End Sub
  ''' <summary>
  ''' Shows or hides the employment, non-employment and ACA groups together with the separators
  ''' after them. Enabled and Visible again follow the single flag.
  ''' </summary>
  Public Sub LslMenuList(ByRef bEnabled As Boolean)
    MdiHost.mnuEmpForms.Enabled = bEnabled
    MdiHost.mnuSepTax6.Enabled = bEnabled
    MdiHost.mnuNonEmpForm.Enabled = bEnabled
    MdiHost.mnuSepTax7.Enabled = bEnabled
    MdiHost.mnuACA.Enabled = bEnabled

    ' Each separator follows its group's flag, so hiding a group never leaves a stray divider
    ' behind.
    MdiHost.mnuEmpForms.Visible = bEnabled
    MdiHost.mnuSepTax6.Visible = bEnabled
    MdiHost.mnuNonEmpForm.Visible = bEnabled
    MdiHost.mnuSepTax7.Visible = bEnabled
    MdiHost.mnuACA.Visible = bEnabled
  End Sub

  Public Sub TfpMenuList(ByRef bEnabled As Boolean)
  End Sub

#End Region

#Region "GoldMaster "
  Public Sub MenuForGoldMaster()
  End Sub
#End Region
End Class
