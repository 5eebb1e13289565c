Partial Class IrsFormw2Uc
    Inherits System.Windows.Forms.UserControl

    Public WithEvents txtNonqualifiedPlans As System.Windows.Forms.TextBox

    Public WithEvents txtRecipientNameMiddleInitial As System.Windows.Forms.TextBox

    Public WithEvents txtRecipientNameLast As System.Windows.Forms.TextBox

    Public WithEvents txtRecipientNameFirst As System.Windows.Forms.TextBox

    Public WithEvents txtRecipientNameSuffix As System.Windows.Forms.TextBox

    Public WithEvents txtFilerName As System.Windows.Forms.TextBox

    Public WithEvents txtSSWages As System.Windows.Forms.TextBox

    Public WithEvents txtFilerAddressLine1 As System.Windows.Forms.TextBox

    Public WithEvents txtFilerAddressLine2 As System.Windows.Forms.TextBox

    Public WithEvents txtFilerAddressCityStateZip As System.Windows.Forms.TextBox

    Public WithEvents txtControlNumber As System.Windows.Forms.TextBox

    Public WithEvents txtMedicareWagesTips As System.Windows.Forms.TextBox

    Public WithEvents txtDependentCareBenefits As System.Windows.Forms.TextBox

    Public WithEvents Label40 As System.Windows.Forms.Label

    Public WithEvents Label38 As System.Windows.Forms.Label

    Public WithEvents Label28 As System.Windows.Forms.Label

    Public WithEvents Label3 As System.Windows.Forms.Label

    Public WithEvents Label23 As System.Windows.Forms.Label

    Public WithEvents Label21 As System.Windows.Forms.Label

    Public WithEvents Label18 As System.Windows.Forms.Label

    Public WithEvents Label17 As System.Windows.Forms.Label

    Public WithEvents Label34 As System.Windows.Forms.Label

    Public WithEvents Label29 As System.Windows.Forms.Label

    Public WithEvents Label27 As System.Windows.Forms.Label

    Public WithEvents Label6 As System.Windows.Forms.Label

    Public WithEvents Label33 As System.Windows.Forms.Label

    Public WithEvents Label30 As System.Windows.Forms.Label

    Public WithEvents Label37 As System.Windows.Forms.Label

    Public WithEvents Label7 As System.Windows.Forms.Label

    Friend WithEvents Panel2 As Panel

    Friend WithEvents Panel3 As Panel

    Friend WithEvents Panel4 As Panel

    Friend WithEvents Panel9 As Panel

    Friend WithEvents Panel10 As Panel

    Friend WithEvents Panel11 As Panel

    Friend WithEvents Panel12 As Panel

    Friend WithEvents Panel13 As Panel

    Friend WithEvents Panel16 As Panel

    Friend WithEvents Panel17 As Panel

    Friend WithEvents Panel18 As Panel

    Friend WithEvents Panel19 As Panel

    Public WithEvents txtFilerPhone As System.Windows.Forms.TextBox

    Public WithEvents Label8 As System.Windows.Forms.Label

    Public WithEvents txtWages As System.Windows.Forms.TextBox

    Public WithEvents Label22 As System.Windows.Forms.Label

    Friend WithEvents Panel6 As Panel

    Public WithEvents txtFilerEIN As System.Windows.Forms.TextBox

    Friend WithEvents Panel21 As Panel

    Public WithEvents Label42 As System.Windows.Forms.Label

    Public WithEvents Label43 As System.Windows.Forms.Label

    Public WithEvents Label2 As System.Windows.Forms.Label

    Public WithEvents lblFormYear As System.Windows.Forms.Label

    Public WithEvents Label53 As System.Windows.Forms.Label

    Public WithEvents Label54 As System.Windows.Forms.Label

    Public WithEvents Label47 As System.Windows.Forms.Label

    Public WithEvents Label39 As System.Windows.Forms.Label

    Public WithEvents Label55 As System.Windows.Forms.Label

    Public WithEvents Label56 As System.Windows.Forms.Label

    Public WithEvents txtRecipientAddressLine1 As System.Windows.Forms.TextBox

    Public WithEvents txtRecipientAddressLine2 As System.Windows.Forms.TextBox

    Public WithEvents txtRecipientAddressCityStateZip As System.Windows.Forms.TextBox

    Friend WithEvents Panel5 As Panel

    Public WithEvents txtAmtA As System.Windows.Forms.TextBox

    Public WithEvents cbbCodeA As System.Windows.Forms.ComboBox

    Friend WithEvents cbIsThirdPartySickPay As CheckBox

    Friend WithEvents cbIsRetirementPlan As CheckBox
End Class
