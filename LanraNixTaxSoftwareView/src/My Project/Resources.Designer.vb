Namespace My.Resources

    ''' <summary>
    ''' The pictures the screens name. The art is not part of the sources: each is a blank
    ''' placeholder of its kind (an icon, or an image of the size the screens show).
    ''' </summary>
    Friend Module Resources

        Private Function Blank(width As Integer, height As Integer) As Global.System.Drawing.Bitmap
            Return New Global.System.Drawing.Bitmap(width, height)
        End Function

        Private Function BlankIcon() As Global.System.Drawing.Icon
            Return New Global.System.Drawing.Icon(Global.System.Drawing.SystemIcons.Application, 32, 32)
        End Function

        Friend ReadOnly Property ACA_App As Global.System.Drawing.Icon
            Get
                Return BlankIcon()
            End Get
        End Property

        Friend ReadOnly Property LSL_App As Global.System.Drawing.Icon
            Get
                Return BlankIcon()
            End Get
        End Property

        Friend ReadOnly Property TFP_App As Global.System.Drawing.Icon
            Get
                Return BlankIcon()
            End Get
        End Property

        Friend ReadOnly Property ACA_Background As Global.System.Drawing.Bitmap
            Get
                Return Blank(800, 600)
            End Get
        End Property

        Friend ReadOnly Property LSL_Background As Global.System.Drawing.Bitmap
            Get
                Return Blank(800, 600)
            End Get
        End Property

        Friend ReadOnly Property TFP_background As Global.System.Drawing.Bitmap
            Get
                Return Blank(800, 600)
            End Get
        End Property

        Friend ReadOnly Property QuickHelpButton As Global.System.Drawing.Bitmap
            Get
                Return Blank(32, 32)
            End Get
        End Property

        Friend ReadOnly Property Help_1 As Global.System.Drawing.Bitmap
            Get
                Return Blank(32, 32)
            End Get
        End Property

        Friend ReadOnly Property irs_e_file_2 As Global.System.Drawing.Bitmap
            Get
                Return Blank(120, 60)
            End Get
        End Property
    End Module

End Namespace
