''' <summary>
''' Splash form that, on load, writes the application's four-part version number into its version
''' label.
''' </summary>
Public NotInheritable Class SplashScreen1

    Private Sub SplashScreen1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Yields text such as Version.1.0.0.0.
        Me.LabelVersion.Text = "Version." & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision
    End Sub
End Class
