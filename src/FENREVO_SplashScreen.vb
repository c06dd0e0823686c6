Imports System.IO

Public NotInheritable Class FENREVO_SplashScreen

    Private Sub SplashScreen1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Den Produktnamen auf der Hauptform setzen.
        If My.Application.Info.Title <> "" Then
            ' Any non-empty assembly title shows the fixed product name instead; only an empty
            ' title falls back to the assembly name.
            Me.ApplicationTitle.Text = "DradaLioDoku-Builder"
        Else
            Me.ApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If

        ' Die Version und das Copyright auf den Aboutbox-Dialog setzen.
        Me.Version.Text = System.String.Format(Me.Version.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor) + vbCr + "Freeware - Haftung und Gewährleistung ausgeschlossen !"
        Me.Version.Text = System.String.Format("Version {0}.{1:00} (c) er 2012 build {2} rev {3}", My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build, My.Application.Info.Version.Revision) + vbCr + "Freeware - Haftung und Gewährleistung ausgeschlossen !"
        Me.Copyright.Text = "Beispiel-Team-Max Mustermann"
    End Sub

End Class
