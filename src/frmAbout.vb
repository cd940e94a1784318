' Fills the about box from the running assembly's metadata: title, a four-part version, the
' company name, and a date taken from the executable's last write time.
Imports System.IO
Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = My.Application.Info.Title
        With My.Application.Info.Version
            Label2.Text = .Major.ToString("#0") & "." & _
                            .Minor.ToString("#0") & "." & _
                            .Build.ToString("#0") & "." & _
                            .Revision.ToString("#0")
        End With

        With My.Application.Info
            ' The path is the application directory plus the assembly name with ".exe".
            Dim sw As DateTime = File.GetLastWriteTime(.DirectoryPath & "\" & .AssemblyName & ".exe")
            Label6.Text = sw.ToShortDateString()
            Label8.Text = .CompanyName
        End With
    End Sub

End Class
