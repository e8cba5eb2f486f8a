''' <summary>
''' Fills this dialog's labels on load with the application's four-part version number, and with a
''' directory and a settings file path read from Form1.
''' </summary>
Friend Class FormVersion

    Private Sub FormVersion_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        'このフォームがロードされたときに実行されます
        Me.LabelVersion.Text = "Version." & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision
        Me.LabelDoc.Text = Form1.cytology2Directory
        ' The file path is the same directory joined to INITXMLFILE with a backslash.
        Me.LabelInit.Text = Form1.cytology2Directory & "\" & Form1.INITXMLFILE
    End Sub
End Class
