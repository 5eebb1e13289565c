Partial Class IrsFormW2CUc

    ''' <summary>
    ''' The rest of the layout: the boxes no tab holds go in rows below the tab control, each
    ''' beside a label naming it; the decorative labels are named and left hidden.
    ''' </summary>
    Private Sub InitializeComponentPart5()
        Me.Label82.Name = "Label82"
        Me.Label200.Name = "Label200"
        Me.Panel59.Name = "Panel59"
        Me.txtStateId1Correct.Name = "txtStateId1Correct"
        Me.Label84.Name = "Label84"
        Me.Panel61.Name = "Panel61"
        Me.txtStateCode1Correct.Name = "txtStateCode1Correct"
        Me.Label86.Name = "Label86"
        Me.Label197.Name = "Label197"
        Me.Panel55.Name = "Panel55"
        Me.Label68.Name = "Label68"
        Me.Panel65.Name = "Panel65"
        Me.Label70.Name = "Label70"
        Me.Panel66.Name = "Panel66"
        Me.Label71.Name = "Label71"
        Me.Panel72.Name = "Panel72"
        Me.Label74.Name = "Label74"
        Me.Panel60.Name = "Panel60"
        Me.Label97.Name = "Label97"
        Me.Panel70.Name = "Panel70"
        Me.Label113.Name = "Label113"
        Me.Panel79.Name = "Panel79"
        Me.Label124.Name = "Label124"
        Me.Panel85.Name = "Panel85"
        Me.Label136.Name = "Label136"
        Me.txtAmtStateTax1Reported.Name = "txtAmtStateTax1Reported"
        Me.Label135.Name = "Label135"
        Me.Panel86.Name = "Panel86"
        Me.txtAmtStateWages1Reported.Name = "txtAmtStateWages1Reported"
        Me.Label137.Name = "Label137"
        Me.Label138.Name = "Label138"
        Me.Panel87.Name = "Panel87"
        Me.txtStateId1Reported.Name = "txtStateId1Reported"
        Me.Label140.Name = "Label140"
        Me.Panel88.Name = "Panel88"
        Me.Label141.Name = "Label141"
        Me.Panel56.Name = "Panel56"
        Me.Label66.Name = "Label66"
        Me.Panel90.Name = "Panel90"
        Me.Label144.Name = "Label144"
        Me.Label2.Name = "Label2"
        Me.Label59.Name = "Label59"
        Me.lblInstruction.Name = "lblInstruction"
        Me.Label15.Name = "Label15"
        Me.Label19.Name = "Label19"
        Me.Label16.Name = "Label16"
        Me.txtAmtExercisePrice.Name = "txtAmtExercisePrice"
        Me.Label22.Name = "Label22"
        Me.Label21.Name = "Label21"
        Me.Label20.Name = "Label20"
        Me.TextBox3.Name = "TextBox3"
        Me.Label24.Name = "Label24"
        Me.Label23.Name = "Label23"
        Me.TextBox4.Name = "TextBox4"
        Me.Label26.Name = "Label26"
        Me.Label25.Name = "Label25"
        Me.TextBox5.Name = "TextBox5"
        Me.Label27.Name = "Label27"
        Me.Label29.Name = "Label29"
        Me.Label28.Name = "Label28"
        Me.TextBox6.Name = "TextBox6"
        Me.Label31.Name = "Label31"
        Me.Label30.Name = "Label30"
        Me.CheckBox1.Name = "CheckBox1"
        Me.Label34.Name = "Label34"
        Me.CheckBox2.Name = "CheckBox2"
        Me.Label35.Name = "Label35"
        Me.CheckBox3.Name = "CheckBox3"
        Me.txtOtherLine3.Name = "txtOtherLine3"
        Me.txtOtherLine2.Name = "txtOtherLine2"
        Me.txtOtherLine1.Name = "txtOtherLine1"
        Me.Label39.Name = "Label39"
        Me.Label36.Name = "Label36"
        Me.Label58.Name = "Label58"
        Me.TextBox14.Name = "TextBox14"
        Me.Label56.Name = "Label56"
        Me.Label55.Name = "Label55"
        Me.TextBox13.Name = "TextBox13"
        Me.Label53.Name = "Label53"
        Me.TextBox12.Name = "TextBox12"
        Me.Label51.Name = "Label51"
        Me.TextBox11.Name = "TextBox11"
        Me.Label48.Name = "Label48"
        Me.TextBox10.Name = "TextBox10"
        Me.Label46.Name = "Label46"
        Me.CheckBox6.Name = "CheckBox6"
        Me.Label44.Name = "Label44"
        Me.CheckBox5.Name = "CheckBox5"
        Me.Label42.Name = "Label42"
        Me.CheckBox4.Name = "CheckBox4"
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox7.Name = "TextBox7"
        Me.Label40.Name = "Label40"
        Me.Label63.Name = "Label63"
        Me.Label62.Name = "Label62"
        Me.TextBox19.Name = "TextBox19"
        Me.Label61.Name = "Label61"
        Me.Label60.Name = "Label60"
        Me.Label57.Name = "Label57"
        Me.TextBox18.Name = "TextBox18"
        Me.Label54.Name = "Label54"
        Me.Label52.Name = "Label52"
        Me.TextBox17.Name = "TextBox17"
        Dim layout As New IrsFormLayout(Me, Me.TabControl1.Bottom + 30)
        layout.AddHidden(Me.Label2, NameOf(Label2))
        layout.AddHidden(Me.Label59, NameOf(Label59))
        layout.AddText(Me.lblInstruction, NameOf(lblInstruction), "Official W-2C IRS Instructions")
        layout.Add(Me.txtStateId1Correct, NameOf(txtStateId1Correct), "State Id 1 Correct")
        layout.AddHidden(Me.Label84, NameOf(Label84))
        layout.Add(Me.txtStateCode1Correct, NameOf(txtStateCode1Correct), "State Code 1 Correct")
        layout.AddHidden(Me.Label86, NameOf(Label86))
        layout.AddHidden(Me.Label197, NameOf(Label197))
        layout.AddHidden(Me.Label68, NameOf(Label68))
        layout.AddHidden(Me.Label70, NameOf(Label70))
        layout.AddHidden(Me.Label71, NameOf(Label71))
        layout.AddHidden(Me.Label74, NameOf(Label74))
        layout.AddHidden(Me.Label97, NameOf(Label97))
        layout.AddHidden(Me.Label113, NameOf(Label113))
        layout.AddHidden(Me.Label124, NameOf(Label124))
        layout.AddHidden(Me.Label136, NameOf(Label136))
        layout.Add(Me.txtAmtStateTax1Reported, NameOf(txtAmtStateTax1Reported), "Amt State Tax 1 Reported")
        layout.AddHidden(Me.Label135, NameOf(Label135))
        layout.Add(Me.txtAmtStateWages1Reported, NameOf(txtAmtStateWages1Reported), "Amt State Wages 1 Reported")
        layout.AddHidden(Me.Label137, NameOf(Label137))
        layout.AddHidden(Me.Label138, NameOf(Label138))
        layout.Add(Me.txtStateId1Reported, NameOf(txtStateId1Reported), "State Id 1 Reported")
        layout.AddHidden(Me.Label140, NameOf(Label140))
        layout.AddHidden(Me.Label141, NameOf(Label141))
        layout.AddHidden(Me.Label66, NameOf(Label66))
        layout.AddHidden(Me.Label144, NameOf(Label144))
        layout.AddHidden(Me.Label15, NameOf(Label15))
        layout.AddHidden(Me.Label19, NameOf(Label19))
        layout.AddHidden(Me.Label16, NameOf(Label16))
        layout.Add(Me.txtAmtExercisePrice, NameOf(txtAmtExercisePrice), "Amt Exercise Price")
        layout.AddHidden(Me.Label22, NameOf(Label22))
        layout.AddHidden(Me.Label21, NameOf(Label21))
        layout.AddHidden(Me.Label20, NameOf(Label20))
        layout.Add(Me.TextBox3, NameOf(TextBox3), "Text Box 3")
        layout.AddHidden(Me.Label24, NameOf(Label24))
        layout.AddHidden(Me.Label23, NameOf(Label23))
        layout.Add(Me.TextBox4, NameOf(TextBox4), "Text Box 4")
        layout.AddHidden(Me.Label26, NameOf(Label26))
        layout.AddHidden(Me.Label25, NameOf(Label25))
        layout.Add(Me.TextBox5, NameOf(TextBox5), "Text Box 5")
        layout.AddHidden(Me.Label27, NameOf(Label27))
        layout.AddHidden(Me.Label29, NameOf(Label29))
        layout.AddHidden(Me.Label28, NameOf(Label28))
        layout.Add(Me.TextBox6, NameOf(TextBox6), "Text Box 6")
        layout.AddHidden(Me.Label31, NameOf(Label31))
        layout.AddHidden(Me.Label30, NameOf(Label30))
        layout.Add(Me.CheckBox1, NameOf(CheckBox1), "Check Box 1")
        layout.AddHidden(Me.Label34, NameOf(Label34))
        layout.Add(Me.CheckBox2, NameOf(CheckBox2), "Check Box 2")
        layout.AddHidden(Me.Label35, NameOf(Label35))
        layout.Add(Me.CheckBox3, NameOf(CheckBox3), "Check Box 3")
        layout.Add(Me.txtOtherLine3, NameOf(txtOtherLine3), "Other Line 3")
        layout.Add(Me.txtOtherLine2, NameOf(txtOtherLine2), "Other Line 2")
        layout.Add(Me.txtOtherLine1, NameOf(txtOtherLine1), "Other Line 1")
        layout.AddHidden(Me.Label39, NameOf(Label39))
        layout.AddHidden(Me.Label36, NameOf(Label36))
        layout.AddHidden(Me.Label58, NameOf(Label58))
        layout.Add(Me.TextBox14, NameOf(TextBox14), "Text Box 14")
        layout.AddHidden(Me.Label56, NameOf(Label56))
        layout.AddHidden(Me.Label55, NameOf(Label55))
        layout.Add(Me.TextBox13, NameOf(TextBox13), "Text Box 13")
        layout.AddHidden(Me.Label53, NameOf(Label53))
        layout.Add(Me.TextBox12, NameOf(TextBox12), "Text Box 12")
        layout.AddHidden(Me.Label51, NameOf(Label51))
        layout.Add(Me.TextBox11, NameOf(TextBox11), "Text Box 11")
        layout.AddHidden(Me.Label48, NameOf(Label48))
        layout.Add(Me.TextBox10, NameOf(TextBox10), "Text Box 10")
        layout.AddHidden(Me.Label46, NameOf(Label46))
        layout.Add(Me.CheckBox6, NameOf(CheckBox6), "Check Box 6")
        layout.AddHidden(Me.Label44, NameOf(Label44))
        layout.Add(Me.CheckBox5, NameOf(CheckBox5), "Check Box 5")
        layout.AddHidden(Me.Label42, NameOf(Label42))
        layout.Add(Me.CheckBox4, NameOf(CheckBox4), "Check Box 4")
        layout.Add(Me.TextBox9, NameOf(TextBox9), "Text Box 9")
        layout.Add(Me.TextBox8, NameOf(TextBox8), "Text Box 8")
        layout.Add(Me.TextBox7, NameOf(TextBox7), "Text Box 7")
        layout.AddHidden(Me.Label40, NameOf(Label40))
        layout.AddHidden(Me.Label63, NameOf(Label63))
        layout.AddHidden(Me.Label62, NameOf(Label62))
        layout.Add(Me.TextBox19, NameOf(TextBox19), "Text Box 19")
        layout.AddHidden(Me.Label61, NameOf(Label61))
        layout.AddHidden(Me.Label60, NameOf(Label60))
        layout.AddHidden(Me.Label57, NameOf(Label57))
        layout.Add(Me.TextBox18, NameOf(TextBox18), "Text Box 18")
        layout.AddHidden(Me.Label54, NameOf(Label54))
        layout.AddHidden(Me.Label52, NameOf(Label52))
        layout.Add(Me.TextBox17, NameOf(TextBox17), "Text Box 17")
        layout.AddHidden(Me.Label50, NameOf(Label50))
        layout.AddHidden(Me.Label49, NameOf(Label49))
        layout.Add(Me.TextBox16, NameOf(TextBox16), "Text Box 16")
        layout.AddHidden(Me.Label47, NameOf(Label47))
        layout.AddHidden(Me.Label64, NameOf(Label64))
        layout.Add(Me.TextBox20, NameOf(TextBox20), "Text Box 20")
        layout.AddHidden(Me.Label45, NameOf(Label45))
        layout.AddHidden(Me.Label41, NameOf(Label41))
        layout.Add(Me.TextBox15, NameOf(TextBox15), "Text Box 15")
        layout.Add(Me.TextBox21, NameOf(TextBox21), "Text Box 21")
        layout.AddHidden(Me.Label65, NameOf(Label65))
        layout.Add(Me.TextBox23, NameOf(TextBox23), "Text Box 23")
        layout.Add(Me.TextBox22, NameOf(TextBox22), "Text Box 22")
        layout.AddHidden(Me.Label67, NameOf(Label67))
        layout.Add(Me.TextBox25, NameOf(TextBox25), "Text Box 25")
        layout.Add(Me.TextBox24, NameOf(TextBox24), "Text Box 24")
        layout.AddHidden(Me.Label69, NameOf(Label69))
        layout.Add(Me.TextBox27, NameOf(TextBox27), "Text Box 27")
        layout.Add(Me.TextBox26, NameOf(TextBox26), "Text Box 26")
        layout.AddHidden(Me.Label83, NameOf(Label83))
        layout.Add(Me.TextBox40, NameOf(TextBox40), "Text Box 40")
        layout.AddHidden(Me.Label81, NameOf(Label81))
        layout.AddHidden(Me.Label80, NameOf(Label80))
        layout.Add(Me.TextBox39, NameOf(TextBox39), "Text Box 39")
        layout.AddHidden(Me.Label78, NameOf(Label78))
        layout.Add(Me.TextBox38, NameOf(TextBox38), "Text Box 38")
        layout.AddHidden(Me.Label76, NameOf(Label76))
        layout.Add(Me.TextBox37, NameOf(TextBox37), "Text Box 37")
        layout.AddHidden(Me.Label73, NameOf(Label73))
        layout.Add(Me.TextBox36, NameOf(TextBox36), "Text Box 36")
        layout.AddHidden(Me.Label72, NameOf(Label72))
        layout.Add(Me.TextBox35, NameOf(TextBox35), "Text Box 35")
        layout.Add(Me.TextBox34, NameOf(TextBox34), "Text Box 34")
        layout.Add(Me.TextBox33, NameOf(TextBox33), "Text Box 33")
        layout.Add(Me.TextBox32, NameOf(TextBox32), "Text Box 32")
        layout.Add(Me.TextBox31, NameOf(TextBox31), "Text Box 31")
        layout.Add(Me.TextBox30, NameOf(TextBox30), "Text Box 30")
        layout.Add(Me.TextBox29, NameOf(TextBox29), "Text Box 29")
        layout.Add(Me.TextBox28, NameOf(TextBox28), "Text Box 28")
    End Sub

End Class
