Imports System.Data.SQLite
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports WinForms = System.Windows.Forms

''' <summary>
''' Shown before printing a 1094-C. MsgResult tells the caller True to continue printing, or False
''' when the user chose to update the form.
''' </summary>
Friend Class Print1094Cmsg

    Inherits WinForms.Form

    Private _CurrMdiHostVm As MdiHostVm
    Public Property CurrMdiHostVm() As MdiHostVm
        Get
            Return Me._CurrMdiHostVm
        End Get
        Set(value As MdiHostVm)
            Me._CurrMdiHostVm = value
        End Set
    End Property

    Private _SelectedFiler As FilerVm
    Public Property SelectedFiler() As FilerVm
        Get
            Return Me._SelectedFiler
        End Get
        Set(value As FilerVm)
            Me._SelectedFiler = value
        End Set
    End Property

    Private _SelectedIrsForm As IrsFormType
    Public Property SelectedIrsForm() As IrsFormType
        Get
            Return Me._SelectedIrsForm
        End Get
        Set(value As IrsFormType)
            Me._SelectedIrsForm = value
        End Set
    End Property

    Public RecipId As String
    Public MsgResult As Boolean

    Public Sub New(currentMdiHostVm As MdiHostVm, Optional currentFiler As FilerVm = Nothing)
        CurrMdiHostVm = currentMdiHostVm
        InitializeComponent()
    End Sub

    Private Sub frmACAmsg_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        AuthoritativeContent()
    End Sub

    ''' <summary>
    ''' The full message is set at load and replaces the designer text.
    ''' </summary>
    Private Sub AuthoritativeContent()
        lblAuthoritative.Text = "You have selected to print a 1094-C.  Please make sure to mark this form "
        lblAuthoritative.Text &= "as the ""Authoritative Transmittal"" on line 19 "
        lblAuthoritative.Text &= "and complete lines 20 and 21 if this is the only 1094-C form "
        lblAuthoritative.Text &= "you will be submitting for this employer." & vbCrLf & vbCrLf
        lblAuthoritative.Text &= "If you are submitting more than one 1094-C form for "
        lblAuthoritative.Text &= "this employer, make sure at least one and only one of "
        lblAuthoritative.Text &= "the 1094-C's submitted is marked as the "
        lblAuthoritative.Text &= """Authoritative Transmittal."""
    End Sub

    Private Sub cmdUpdate_Click(sender As Object, e As EventArgs) Handles cmdUpdate.Click
        Dim frmDataList1 As DataList
        ' Set before closing so the caller sees that printing was declined.
        MsgResult = False
        Close()
        MdiHost.CloseForms()

        ' Data and filers are reloaded after all forms close, so the list shown below reflects
        ' current data.
        CurrMdiHostVm.GetData()
        CurrMdiHostVm.GetFilers()

        frmDataList1 = DirectCast(My.Forms.MdiHost.MdiChildren.FirstOrDefault(Function(f) f.GetType() Is GetType(DataList)), DataList)

        ' An existing list for W2G only gets focus. A list for any other form type is detached
        ' from this form's owned forms, then resized and shown below rather than recreated.
        If frmDataList1 IsNot Nothing Then  ' reload target form

            If frmDataList1.SelectedIrsForm = IrsFormType.W2G Then
                frmDataList1.Focus()
                Return
            Else
                RemoveOwnedForm(frmDataList1)
            End If

        End If

        ' CInt requires RecipId to hold numeric text; an empty or non-numeric value throws.
        If frmDataList1 Is Nothing Then
            frmDataList1 = New DataList(CurrMdiHostVm, IrsFormType.W2G, CInt(RecipId)) With {
                            .MdiParent = My.Forms.MdiHost,
                            .SelectedRecipName = RecipId
                                              }
        End If

        ' This thread sleep allows the Mdi host to finish re-arranging the column
        ' resetting their width between grid re-loads when a user is creating
        ' or copying a filer using the US State drop down. If it is not
        ' included you get a flash where the columns grow and shrink.
        System.Threading.Thread.Sleep(100)

        ' Settings width before making the form visible avoids a visual effect
        ' where the form very briefly displays as the smaller width/height and then
        ' resizes.
        frmDataList1.Width = 1140
        frmDataList1.Height = 630
        frmDataList1.Show()

    End Sub

    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        ' True tells the caller to go ahead with printing.
        MsgResult = True
        Me.Close()
    End Sub

End Class
