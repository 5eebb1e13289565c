Namespace View.WinForms

    ''' <summary>
    ''' Gives a screen and its controls the program's colours.
    ''' </summary>
    Public Module Style

        Public Sub ChangeFormColors(screen As System.Windows.Forms.Control)
            screen.BackColor = SystemColors.Control
            screen.ForeColor = SystemColors.ControlText
        End Sub

        ''' <summary>Entry boxes get the window colours, every other control the screen's.</summary>
        Public Sub ChangeControlColors(Of T As System.Windows.Forms.Control)(parent As T)
            For Each c As System.Windows.Forms.Control In parent.Controls
                If TypeOf c Is TextBoxBase OrElse TypeOf c Is ComboBox OrElse TypeOf c Is ListBox Then
                    c.BackColor = SystemColors.Window
                    c.ForeColor = SystemColors.WindowText
                ElseIf TypeOf c Is Label OrElse TypeOf c Is CheckBox OrElse TypeOf c Is RadioButton OrElse TypeOf c Is GroupBox Then
                    c.ForeColor = SystemColors.ControlText
                End If
                ChangeControlColors(c)
            Next
        End Sub

    End Module

End Namespace
