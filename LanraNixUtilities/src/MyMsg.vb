''' <summary>
''' A message box whose three buttons carry the caller's own labels, and a memory release.
''' </summary>
Public Module MyMsg

    ''' <summary>Icon and button flags, valued as MsgBoxStyle.</summary>
    <Flags>
    Public Enum FlagType
        MsgBoxYesNo = 4
        vbCritical = 16
        vbQuestion = 32
        MsgBoxIcon = 32
        vbExclamation = 48
        vbInformation = 64
    End Enum

    Public Enum DefaultButton
        Button1 = 1
        Button2 = 2
        Button3 = 3
    End Enum

    ''' <summary>
    ''' Shows prompt with a button for each label given: the first answers Yes, the second No and
    ''' the third Cancel. With no label it shows OK. A non-zero left and top place the box there.
    ''' </summary>
    Public Function XMsgBox(prompt As String, title As String, flags As FlagType, Optional defaultButton As DefaultButton = DefaultButton.Button1,
                            Optional left As Integer = 0, Optional top As Integer = 0, Optional button1 As String = Nothing,
                            Optional button2 As String = Nothing, Optional button3 As String = Nothing,
                            Optional helpFile As String = Nothing, Optional context As Integer = 0) As MsgBoxResult
        Dim labels = {button1, button2, button3}
        Dim results = {MsgBoxResult.Yes, MsgBoxResult.No, MsgBoxResult.Cancel}
        If labels.All(Function(l) String.IsNullOrEmpty(l)) Then
            labels = {"OK", Nothing, Nothing}
            results(0) = MsgBoxResult.Ok
        End If
        Using box As New Form With {.Text = title, .FormBorderStyle = FormBorderStyle.FixedDialog, .MaximizeBox = False, .MinimizeBox = False,
                                    .ShowInTaskbar = False, .AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink, .Padding = New Padding(12),
                                    .StartPosition = If(left = 0 AndAlso top = 0, FormStartPosition.CenterParent, FormStartPosition.Manual),
                                    .Location = New Point(left, top)}
            Dim layout As New FlowLayoutPanel With {.FlowDirection = FlowDirection.TopDown, .AutoSize = True}
            Dim line As New FlowLayoutPanel With {.AutoSize = True}
            Dim icon As Icon = GetIcon(flags)
            If icon IsNot Nothing Then line.Controls.Add(New PictureBox With {.Image = icon.ToBitmap(), .Size = icon.Size})
            line.Controls.Add(New Label With {.Text = prompt, .UseMnemonic = False, .AutoSize = True, .MaximumSize = New Size(420, 0)})
            Dim buttons As New FlowLayoutPanel With {.AutoSize = True, .Anchor = AnchorStyles.Right}
            For i = 0 To 2
                If String.IsNullOrEmpty(labels(i)) Then Continue For
                Dim result = results(i)
                Dim b As New Button With {.Text = labels(i), .AutoSize = True}
                AddHandler b.Click, Sub()
                                        box.Tag = result
                                        box.Close()
                                    End Sub
                buttons.Controls.Add(b)
                If i + 1 = defaultButton OrElse box.AcceptButton Is Nothing Then box.AcceptButton = b
            Next
            layout.Controls.Add(line)
            layout.Controls.Add(buttons)
            box.Controls.Add(layout)
            box.ShowDialog()
            ' Closing the box by its title bar answers as the last button does.
            Return If(box.Tag Is Nothing, results(Array.FindLastIndex(labels, Function(l) Not String.IsNullOrEmpty(l))), CType(box.Tag, MsgBoxResult))
        End Using
    End Function

    Private Function GetIcon(flags As FlagType) As Icon
        Select Case flags And CType(&H70, FlagType)
            Case FlagType.vbCritical : Return SystemIcons.Error
            Case FlagType.vbQuestion : Return SystemIcons.Question
            Case FlagType.vbExclamation : Return SystemIcons.Exclamation
            Case FlagType.vbInformation : Return SystemIcons.Information
        End Select
        Return Nothing
    End Function

    ''' <summary>Releases memory the screens no longer hold.</summary>
    Public Sub FlushMemory()
        GC.Collect()
        GC.WaitForPendingFinalizers()
        GC.Collect()
    End Sub

End Module
