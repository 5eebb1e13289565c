''' <summary>
''' The on-screen tutorial: whether it shows at start (Preparer.hasTutorials), its title and the
''' help pages its links open.
''' </summary>
Public Class TutorialOnScreenVm
    Inherits BaseVm

    Public ReadOnly Property TutorialHeader As String = " - On-Screen Tutorial"
    Public ReadOnly Property RegisterSite As String = "https://support.example/register"
    Public ReadOnly Property SupportSite As String = "https://support.example/"
    Public ReadOnly Property HowToUseSoftware As String = "https://support.example/how-to-use-the-software"
    Public ReadOnly Property HowToUseAca As String = "https://support.example/how-to-use-the-aca-software"
    Public ReadOnly Property CreateRecipient As String = "https://support.example/create-a-recipient"
    Public ReadOnly Property CreateEmployee As String = "https://support.example/create-an-employee"

    Public Function CheckTutorial() As Boolean
        Return PreparerFlag("hasTutorials")
    End Function

    ''' <summary>"1" shows the tutorial at start, "0" hides it.</summary>
    Public Sub UpdateDisplayTutorial(show As String)
        SetPreparerFlag("hasTutorials", show)
    End Sub
End Class
