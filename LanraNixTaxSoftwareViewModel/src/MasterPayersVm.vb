Imports System.ComponentModel

''' <summary>The payer list of Manage Payers &amp; Recipients.</summary>
Public Class MasterPayersVm
    Inherits BaseVm

    Public Property Filers As New BindingList(Of FilerVm)

    Public Sub New(mdiHostVm As MdiHostVm)
    End Sub

    Public Sub GetData()
        Filers = FilerVm.LoadAll()
    End Sub
End Class
