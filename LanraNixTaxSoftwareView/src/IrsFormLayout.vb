''' <summary>
''' Lays out a tax form screen in its plainest form: every box in a row beside a label naming it,
''' two columns of rows down a control that scrolls. Check boxes, buttons and link labels carry
''' their caption themselves. Decorative labels and panels are created and named but not shown.
''' </summary>
Friend Class IrsFormLayout
    Private Const RowHeight As Integer = 28
    Private Const CaptionWidth As Integer = 230
    Private Const InputWidth As Integer = 230
    Private Const ColumnWidth As Integer = CaptionWidth + InputWidth + 24
    Private ReadOnly _host As Control
    Private ReadOnly _firstRowTop As Integer
    Private _count As Integer

    ''' <summary>
    ''' Rows start at firstRowTop, below whatever the screen already shows there.
    ''' </summary>
    Public Sub New(host As ScrollableControl, Optional firstRowTop As Integer = 8)
        _host = host
        _firstRowTop = firstRowTop
        host.AutoScroll = True
        host.Dock = DockStyle.Fill
        host.Size = New Size(2 * ColumnWidth + 16, 600)
    End Sub

    ''' <summary>
    ''' Places the control in the next row, after a label captioned with the box's name, and gives
    ''' it the field's name.
    ''' </summary>
    Public Function Add(Of T As Control)(control As T, name As String, caption As String) As T
        Dim box As Control = control
        Dim left As Integer = Place(box, name)
        If TypeOf box Is ButtonBase OrElse TypeOf box Is LinkLabel Then
            box.Text = caption
            box.SetBounds(left, box.Top, CaptionWidth + InputWidth, RowHeight - 4)
        Else
            _host.Controls.Add(New Label With {.Name = "lblCaption" & name, .Text = caption, .TextAlign = ContentAlignment.MiddleLeft,
                                               .Bounds = New Rectangle(left, box.Top, CaptionWidth - 6, RowHeight - 4)})
            box.SetBounds(left + CaptionWidth, box.Top, InputWidth, RowHeight - 4)
            If TypeOf box Is Label Then DirectCast(box, Label).BorderStyle = BorderStyle.FixedSingle
        End If
        Return control
    End Function

    ''' <summary>
    ''' Places a label or link that shows its own text across the whole row.
    ''' </summary>
    Public Function AddText(Of T As Control)(control As T, name As String, text As String) As T
        Dim left As Integer = Place(control, name)
        control.Text = text
        control.ForeColor = Color.Blue
        control.SetBounds(left, control.Top, CaptionWidth + InputWidth, RowHeight - 4)
        Return control
    End Function

    ''' <summary>
    ''' Creates a decorative control under the field's name without showing it.
    ''' </summary>
    Public Function AddHidden(Of T As Control)(control As T, name As String) As T
        control.Name = name
        control.Visible = False
        _host.Controls.Add(control)
        Return control
    End Function

    Private Function Place(control As Control, name As String) As Integer
        control.Name = name
        control.TabIndex = _count
        control.Top = _firstRowTop + (_count \ 2) * RowHeight
        Dim left As Integer = 8 + (_count Mod 2) * ColumnWidth
        _count += 1
        _host.Controls.Add(control)
        Return left
    End Function
End Class
