Partial Class IrsForm1095Buc

    ''' <summary>
    ''' The rest of the layout. The cells of lines 23 to 34 go on TabPage3; lines 33 and 34 take
    ''' the cells of line 32 one and two rows down; the tab control, the Corrected and Void boxes
    ''' and the labels go on the screen; the remaining frames are named and left hidden.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart8()
        Me.DtpL33_Dob.Name = "DtpL33_Dob"
        Me.DtpL34_Dob.Name = "DtpL34_Dob"
        Me.Label101.Name = "Label101"
        Me.Label102.Name = "Label102"
        Me.Label103.Name = "Label103"
        Me.Label2.Name = "Label2"
        Me.Label36.Name = "Label36"
        Me.Label4.Name = "Label4"
        Me.Label8.Name = "Label8"
        Me.Label93.Name = "Label93"
        Me.Label94.Name = "Label94"
        Me.Panel281.Name = "Panel281"
        Me.Panel282.Name = "Panel282"
        Me.Panel283.Name = "Panel283"
        Me.Panel284.Name = "Panel284"
        Me.Panel285.Name = "Panel285"
        Me.Panel286.Name = "Panel286"
        Me.Panel287.Name = "Panel287"
        Me.Panel288.Name = "Panel288"
        Me.Panel289.Name = "Panel289"
        Me.Panel290.Name = "Panel290"
        Me.Panel291.Name = "Panel291"
        Me.Panel292.Name = "Panel292"
        Me.Panel293.Name = "Panel293"
        Me.Panel294.Name = "Panel294"
        Me.Panel295.Name = "Panel295"
        Me.Panel296.Name = "Panel296"
        Me.Panel297.Name = "Panel297"
        Me.Panel298.Name = "Panel298"
        Me.Panel299.Name = "Panel299"
        Me.Panel300.Name = "Panel300"
        Me.Panel301.Name = "Panel301"
        Me.Panel302.Name = "Panel302"
        Me.Panel303.Name = "Panel303"
        Me.Panel304.Name = "Panel304"
        Me.Panel305.Name = "Panel305"
        Me.Panel306.Name = "Panel306"
        Me.Panel307.Name = "Panel307"
        Me.Panel308.Name = "Panel308"
        Me.Panel309.Name = "Panel309"
        Me.Panel310.Name = "Panel310"
        Me.Panel311.Name = "Panel311"
        Me.TabPage3.Name = "TabPage3"
        Me.chkIs33AllMonths.Name = "chkIs33AllMonths"
        Me.chkIs33April.Name = "chkIs33April"
        Me.chkIs33Aug.Name = "chkIs33Aug"
        Me.chkIs33Dec.Name = "chkIs33Dec"
        Me.chkIs33Feb.Name = "chkIs33Feb"
        Me.chkIs33Jan.Name = "chkIs33Jan"
        Me.chkIs33July.Name = "chkIs33July"
        Me.chkIs33June.Name = "chkIs33June"
        Me.chkIs33Mar.Name = "chkIs33Mar"
        Me.chkIs33May.Name = "chkIs33May"
        Me.chkIs33Nov.Name = "chkIs33Nov"
        Me.chkIs33Oct.Name = "chkIs33Oct"
        Me.chkIs33Sep.Name = "chkIs33Sep"
        Me.chkIs34AllMonths.Name = "chkIs34AllMonths"
        Me.chkIs34April.Name = "chkIs34April"
        Me.chkIs34Aug.Name = "chkIs34Aug"
        Me.chkIs34Dec.Name = "chkIs34Dec"
        Me.chkIs34Feb.Name = "chkIs34Feb"
        Me.chkIs34Jan.Name = "chkIs34Jan"
        Me.chkIs34July.Name = "chkIs34July"
        Me.chkIs34June.Name = "chkIs34June"
        Me.chkIs34Mar.Name = "chkIs34Mar"
        Me.chkIs34May.Name = "chkIs34May"
        Me.chkIs34Nov.Name = "chkIs34Nov"
        Me.chkIs34Oct.Name = "chkIs34Oct"
        Me.chkIs34Sep.Name = "chkIs34Sep"
        Me.chkIsCorrected.Name = "chkIsCorrected"
        Me.chkIsVoid.Name = "chkIsVoid"
        Me.lblFormYear.Name = "lblFormYear"
        Me.txtL33_TIN.Name = "txtL33_TIN"
        Me.txtL34_Name.Name = "txtL34_Name"
        Me.txtL34_TIN.Name = "txtL34_TIN"
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Size = New System.Drawing.Size(757, 389)
        Me.TabPage3.Text = "                     Part IV (continued)                     "
        Me.TabPage3.AutoScroll = True
        Me.TabPage3.Controls.AddRange(New Control() {Me.Panel312, Me.Panel328, Me.Panel329, Me.Panel330, Me.Panel331, Me.Panel332})
        Me.TabPage3.Controls.AddRange(New Control() {Me.Panel333, Me.Panel334, Me.Panel335, Me.Panel336, Me.Panel337, Me.Panel338})
        Me.TabPage3.Controls.AddRange(New Control() {Me.Panel339, Me.Panel340, Me.Panel341, Me.Panel342, Me.Panel343, Me.Panel344})
        Me.TabPage3.Controls.AddRange(New Control() {Me.Panel345, Me.Panel317, Me.Panel318, Me.Panel316, Me.Panel320, Me.Panel315})
        Me.TabPage3.Controls.AddRange(New Control() {Me.Panel321, Me.Panel322, Me.Panel314, Me.Panel323, Me.Panel324, Me.Panel313})
        Me.TabPage3.Controls.AddRange(New Control() {Me.Panel325, Me.Panel326, Me.Panel319, Me.Panel327, Me.Panel72, Me.Panel71})
        Me.TabPage3.Controls.AddRange(New Control() {Me.Panel73, Me.Panel70, Me.Panel74, Me.Panel363, Me.Panel364, Me.Panel361})
        Me.TabPage3.Controls.AddRange(New Control() {Me.Panel362, Me.Panel365, Me.Panel366, Me.Panel367, Me.Panel368, Me.Panel369})
        Me.TabPage3.Controls.AddRange(New Control() {Me.Panel371, Me.Panel375, Me.Panel376, Me.Panel52, Me.Panel53, Me.Panel54})
        Me.TabPage3.Controls.AddRange(New Control() {Me.Panel55, Me.Panel56, Me.Panel57, Me.Panel58, Me.Panel59, Me.Panel60})
        Me.TabPage3.Controls.AddRange(New Control() {Me.Panel61, Me.Panel62, Me.Panel75, Me.Panel346, Me.Panel347, Me.Panel348})
        Me.TabPage3.Controls.AddRange(New Control() {Me.Panel349, Me.Panel350, Me.Panel351, Me.Panel352, Me.Panel353, Me.Panel354})
        Me.TabPage3.Controls.AddRange(New Control() {Me.Panel370, Me.Panel360, Me.Panel63, Me.Panel64, Me.Panel65, Me.Panel359})
        Me.TabPage3.Controls.AddRange(New Control() {Me.Panel66, Me.Panel67, Me.Panel358, Me.Panel68, Me.Panel357, Me.Panel69})
        Me.TabPage3.Controls.AddRange(New Control() {Me.Panel355, Me.Panel356, Me.Panel233, Me.Panel238, Me.Panel250, Me.Panel237})
        Me.TabPage3.Controls.AddRange(New Control() {Me.Panel251, Me.Panel236, Me.Panel252, Me.Panel235, Me.Panel254, Me.Panel255})
        Me.TabPage3.Controls.AddRange(New Control() {Me.Panel234, Me.Panel245, Me.Panel253, Me.Panel244, Me.Panel242, Me.Panel246})
        Me.TabPage3.Controls.AddRange(New Control() {Me.Panel243, Me.Panel240, Me.Panel247, Me.Panel239, Me.Panel248, Me.Panel241})
        Me.TabPage3.Controls.AddRange(New Control() {Me.Panel249, Me.Panel273, Me.Panel278, Me.Panel274, Me.Panel279, Me.Panel280})
        Me.TabPage3.Controls.AddRange(New Control() {Me.Panel276, Me.Panel277, Me.Panel258, Me.Panel90, Me.Panel206, Me.Panel207})
        Me.TabPage3.Controls.AddRange(New Control() {Me.Panel208, Me.Panel209, Me.Panel210, Me.Panel211, Me.Panel212, Me.Panel213})
        Me.TabPage3.Controls.AddRange(New Control() {Me.Panel214, Me.Panel215, Me.Panel216, Me.Panel76, Me.Panel77, Me.Panel78})
        Me.TabPage3.Controls.AddRange(New Control() {Me.Panel79, Me.Panel80, Me.Panel81, Me.Panel82, Me.Panel83, Me.Panel217})
        Me.TabPage3.Controls.AddRange(New Control() {Me.Panel85, Me.Panel86, Me.Panel87, Me.Panel88, Me.Panel89, Me.Panel225})
        Me.TabPage3.Controls.AddRange(New Control() {Me.Panel224, Me.Panel223, Me.Panel218, Me.Panel221, Me.Panel220, Me.Panel219})
        Me.TabPage3.Controls.AddRange(New Control() {Me.Panel222, Me.Panel226, Me.Panel227, Me.Panel228, Me.Panel229, Me.Panel232})
        Me.TabPage3.Controls.AddRange(New Control() {Me.Panel231, Me.Panel230})
        PlaceBelow(Me.DtpL32_Dob, Me.DtpL33_Dob, 1)
        PlaceBelow(Me.DtpL32_Dob, Me.DtpL34_Dob, 2)
        PlaceBelow(Me.chkIs32AllMonths, Me.chkIs33AllMonths, 1)
        PlaceBelow(Me.chkIs32April, Me.chkIs33April, 1)
        PlaceBelow(Me.chkIs32Aug, Me.chkIs33Aug, 1)
        PlaceBelow(Me.chkIs32Dec, Me.chkIs33Dec, 1)
        PlaceBelow(Me.chkIs32Feb, Me.chkIs33Feb, 1)
        PlaceBelow(Me.chkIs32Jan, Me.chkIs33Jan, 1)
        PlaceBelow(Me.chkIs32July, Me.chkIs33July, 1)
        PlaceBelow(Me.chkIs32June, Me.chkIs33June, 1)
        PlaceBelow(Me.chkIs32Mar, Me.chkIs33Mar, 1)
        PlaceBelow(Me.chkIs32May, Me.chkIs33May, 1)
        PlaceBelow(Me.chkIs32Nov, Me.chkIs33Nov, 1)
        PlaceBelow(Me.chkIs32Oct, Me.chkIs33Oct, 1)
        PlaceBelow(Me.chkIs32Sep, Me.chkIs33Sep, 1)
        PlaceBelow(Me.chkIs32AllMonths, Me.chkIs34AllMonths, 2)
        PlaceBelow(Me.chkIs32April, Me.chkIs34April, 2)
        PlaceBelow(Me.chkIs32Aug, Me.chkIs34Aug, 2)
        PlaceBelow(Me.chkIs32Dec, Me.chkIs34Dec, 2)
        PlaceBelow(Me.chkIs32Feb, Me.chkIs34Feb, 2)
        PlaceBelow(Me.chkIs32Jan, Me.chkIs34Jan, 2)
        PlaceBelow(Me.chkIs32July, Me.chkIs34July, 2)
        PlaceBelow(Me.chkIs32June, Me.chkIs34June, 2)
        PlaceBelow(Me.chkIs32Mar, Me.chkIs34Mar, 2)
        PlaceBelow(Me.chkIs32May, Me.chkIs34May, 2)
        PlaceBelow(Me.chkIs32Nov, Me.chkIs34Nov, 2)
        PlaceBelow(Me.chkIs32Oct, Me.chkIs34Oct, 2)
        PlaceBelow(Me.chkIs32Sep, Me.chkIs34Sep, 2)
        PlaceBelow(Me.txtL32_TIN, Me.txtL33_TIN, 1)
        PlaceBelow(Me.txtL32_Name, Me.txtL34_Name, 2)
        PlaceBelow(Me.txtL32_TIN, Me.txtL34_TIN, 2)
        Me.chkIsCorrected.AutoSize = True
        Me.chkIsCorrected.Location = New System.Drawing.Point(8, 8)
        Me.chkIsCorrected.Text = "Corrected"
        Me.chkIsVoid.AutoSize = True
        Me.chkIsVoid.Location = New System.Drawing.Point(110, 8)
        Me.chkIsVoid.Text = "Void"
        Me.lblFormYear.AutoSize = True
        Me.lblFormYear.Location = New System.Drawing.Point(700, 10)
        Me.Controls.AddRange(New Control() {Me.TabControl1, Me.chkIsCorrected, Me.chkIsVoid, Me.lblFormYear, Me.lblInstruction})
        Me.Panel291.Visible = False
        Me.Panel292.Visible = False
        Me.Panel294.Visible = False
        Me.Panel295.Visible = False
        Me.Panel296.Visible = False
        Me.Label94.Visible = False
        Me.Panel297.Visible = False
        Me.Panel298.Visible = False
        Me.Panel299.Visible = False
        Me.Panel300.Visible = False
        Me.Panel301.Visible = False
        Me.Panel302.Visible = False
        Me.Panel303.Visible = False
        Me.Panel304.Visible = False
        Me.Panel305.Visible = False
        Me.Panel306.Visible = False
        Me.Panel307.Visible = False
        Me.Panel308.Visible = False
        Me.Panel310.Visible = False
        Me.Panel311.Visible = False
        Me.Panel309.Visible = False
        Me.Panel293.Visible = False
        Me.Label4.Visible = False
        Me.Label36.Visible = False
        Me.Label8.Visible = False
        Me.Label2.Visible = False
        Me.Label102.Visible = False
        Me.Label103.Visible = False
        Me.Label101.Visible = False
        Me.TabPage3.Controls.AddRange(New Control() {Me.Panel291, Me.Panel292, Me.Panel294, Me.Panel295, Me.Panel296, Me.Label94})
        Me.TabPage3.Controls.AddRange(New Control() {Me.Panel297, Me.Panel298, Me.Panel299, Me.Panel300, Me.Panel301, Me.Panel302})
        Me.TabPage3.Controls.AddRange(New Control() {Me.Panel303, Me.Panel304, Me.Panel305, Me.Panel306, Me.Panel307, Me.Panel308})
        Me.TabPage3.Controls.AddRange(New Control() {Me.Panel310, Me.Panel311, Me.Panel309, Me.Panel293, Me.Label4, Me.Label36})
        Me.TabPage3.Controls.AddRange(New Control() {Me.Label8, Me.Label2, Me.Label102, Me.Label103, Me.Label101})
        Me.Panel144.ResumeLayout(False)
        Me.Panel145.ResumeLayout(False)
        Me.Panel158.ResumeLayout(False)
        Me.Panel159.ResumeLayout(False)
        Me.Panel160.ResumeLayout(False)
        Me.Panel161.ResumeLayout(False)
        Me.Panel162.ResumeLayout(False)
        Me.Panel163.ResumeLayout(False)
        Me.Panel164.ResumeLayout(False)
        Me.Panel165.ResumeLayout(False)
        Me.Panel166.ResumeLayout(False)
        Me.Panel167.ResumeLayout(False)
        Me.Panel168.ResumeLayout(False)
        Me.Panel172.ResumeLayout(False)
        Me.Panel189.ResumeLayout(False)
        Me.Panel190.ResumeLayout(False)
        Me.Panel191.ResumeLayout(False)
        Me.Panel192.ResumeLayout(False)
        Me.Panel193.ResumeLayout(False)
        Me.Panel194.ResumeLayout(False)
        Me.Panel195.ResumeLayout(False)
        Me.Panel196.ResumeLayout(False)
        Me.Panel197.ResumeLayout(False)
        Me.Panel198.ResumeLayout(False)
        Me.Panel199.ResumeLayout(False)
        Me.Panel200.ResumeLayout(False)
        Me.Panel201.ResumeLayout(False)
        Me.Panel202.ResumeLayout(False)
        Me.Panel203.ResumeLayout(False)
        Me.Panel312.ResumeLayout(False)
        Me.Panel313.ResumeLayout(False)
        Me.Panel314.ResumeLayout(False)
        Me.Panel315.ResumeLayout(False)
        Me.Panel316.ResumeLayout(False)
        Me.Panel317.ResumeLayout(False)
        Me.Panel318.ResumeLayout(False)
        Me.Panel319.ResumeLayout(False)
        Me.Panel320.ResumeLayout(False)
        Me.Panel321.ResumeLayout(False)
        Me.Panel322.ResumeLayout(False)
        Me.Panel323.ResumeLayout(False)
        Me.Panel324.ResumeLayout(False)
        Me.Panel325.ResumeLayout(False)
        Me.Panel326.ResumeLayout(False)
        Me.Panel327.ResumeLayout(False)
        Me.Panel328.ResumeLayout(False)
        Me.Panel329.ResumeLayout(False)
        Me.Panel330.ResumeLayout(False)
        Me.Panel331.ResumeLayout(False)
        Me.Panel332.ResumeLayout(False)
        Me.Panel333.ResumeLayout(False)
        Me.Panel334.ResumeLayout(False)
        Me.Panel335.ResumeLayout(False)
        Me.Panel336.ResumeLayout(False)
        Me.Panel337.ResumeLayout(False)
        Me.Panel338.ResumeLayout(False)
        Me.Panel339.ResumeLayout(False)
        Me.Panel340.ResumeLayout(False)
        Me.Panel341.ResumeLayout(False)
        Me.Panel342.ResumeLayout(False)
        Me.Panel343.ResumeLayout(False)
        Me.Panel344.ResumeLayout(False)
        Me.Panel345.ResumeLayout(False)
        Me.Panel346.ResumeLayout(False)
        Me.Panel347.ResumeLayout(False)
        Me.Panel348.ResumeLayout(False)
        Me.Panel349.ResumeLayout(False)
        Me.Panel350.ResumeLayout(False)
        Me.Panel351.ResumeLayout(False)
        Me.Panel352.ResumeLayout(False)
        Me.Panel353.ResumeLayout(False)
        Me.Panel354.ResumeLayout(False)
        Me.Panel355.ResumeLayout(False)
        Me.Panel356.ResumeLayout(False)
        Me.Panel357.ResumeLayout(False)
        Me.Panel358.ResumeLayout(False)
        Me.Panel359.ResumeLayout(False)
        Me.Panel360.ResumeLayout(False)
        Me.Panel361.ResumeLayout(False)
        Me.Panel362.ResumeLayout(False)
        Me.Panel363.ResumeLayout(False)
        Me.Panel364.ResumeLayout(False)
        Me.Panel365.ResumeLayout(False)
        Me.Panel366.ResumeLayout(False)
        Me.Panel367.ResumeLayout(False)
        Me.Panel368.ResumeLayout(False)
        Me.Panel369.ResumeLayout(False)
        Me.Panel370.ResumeLayout(False)
        Me.Panel371.ResumeLayout(False)
        Me.Panel372.ResumeLayout(False)
        Me.Panel373.ResumeLayout(False)
        Me.Panel374.ResumeLayout(False)
        Me.Panel375.ResumeLayout(False)
        Me.Panel376.ResumeLayout(False)
        Me.Panel47.ResumeLayout(False)
        Me.Panel48.ResumeLayout(False)
        Me.Panel52.ResumeLayout(False)
        Me.Panel53.ResumeLayout(False)
        Me.Panel54.ResumeLayout(False)
        Me.Panel55.ResumeLayout(False)
        Me.Panel56.ResumeLayout(False)
        Me.Panel57.ResumeLayout(False)
        Me.Panel58.ResumeLayout(False)
        Me.Panel59.ResumeLayout(False)
        Me.Panel60.ResumeLayout(False)
        Me.Panel61.ResumeLayout(False)
        Me.Panel62.ResumeLayout(False)
        Me.Panel63.ResumeLayout(False)
        Me.Panel64.ResumeLayout(False)
        Me.Panel65.ResumeLayout(False)
        Me.Panel66.ResumeLayout(False)
        Me.Panel67.ResumeLayout(False)
        Me.Panel68.ResumeLayout(False)
        Me.Panel69.ResumeLayout(False)
        Me.Panel70.ResumeLayout(False)
        Me.Panel71.ResumeLayout(False)
        Me.Panel72.ResumeLayout(False)
        Me.Panel73.ResumeLayout(False)
        Me.Panel74.ResumeLayout(False)
        Me.Panel75.ResumeLayout(False)
        Me.Name = "IrsForm1095Buc"
        Me.AutoScroll = True
        Me.Size = New System.Drawing.Size(775, 490)
    End Sub

    ''' <summary>
    ''' Puts a box of line 33 or 34 on TabPage3 where its line 32 counterpart sits, the given
    ''' number of 25-pixel rows lower, and gives it the counterpart's look.
    ''' </summary>
    Private Sub PlaceBelow(model As Control, box As Control, rows As Integer)
        Dim cell As Control = If(model.Parent, model)
        Dim left As Integer = If(model.Parent Is Nothing, 0, cell.Left) + model.Left
        Dim top As Integer = If(model.Parent Is Nothing, 0, cell.Top) + model.Top + 25 * rows
        box.Bounds = New Rectangle(left, top, model.Width, model.Height)
        box.Font = model.Font
        box.Enabled = model.Enabled
        If TypeOf model Is TextBoxBase AndAlso TypeOf box Is TextBoxBase Then
            With DirectCast(box, TextBoxBase)
                .BorderStyle = DirectCast(model, TextBoxBase).BorderStyle
                .MaxLength = DirectCast(model, TextBoxBase).MaxLength
                .ReadOnly = DirectCast(model, TextBoxBase).ReadOnly
            End With
        End If
        Me.TabPage3.Controls.Add(box)
    End Sub

End Class
