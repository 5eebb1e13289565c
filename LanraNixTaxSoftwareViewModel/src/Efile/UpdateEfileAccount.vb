Imports System.Data.SQLite
Imports System.IO

''' <summary>
''' Records a new e-file account: the account file at MdiHostVm.EfileInfoPath, read by "Your
''' E-file Account", and the Preparer row's e-mail and account flags.
''' </summary>
Public Class UpdateEfileAccount

    Public Sub CreateNewEfileAccount(email As String, partnerSite As String, isAccountCreated As Boolean, forgotPasswordLink As String, isUsed As Boolean)
        File.WriteAllLines(New MdiHostVm().EfileInfoPath, {"E-mail: " & email, "E-file site: " & partnerSite, "Forgot your password: " & forgotPasswordLink})
        Execute("UPDATE Preparer SET PreparerEmail = @Email, IsAccountCreated = @Created, IsUsed = @Used",
                New SQLiteParameter("@Email", email), New SQLiteParameter("@Created", isAccountCreated), New SQLiteParameter("@Used", isUsed))
    End Sub
End Class
