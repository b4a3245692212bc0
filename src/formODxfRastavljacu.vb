''' <summary>
''' Fills an about dialog from the assembly's attributes when it loads, and hands the link on the
''' company name to the shell when it is clicked.
''' </summary>
Public NotInheritable Class formODxfRastavljacu

    Private Sub formODxfRastavljacu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Removes the label's existing links so that the link added below is the only one.
        Me.Izradio.Links.Clear()
        'Read Assembly Attributes
        If My.Application.Info.Title <> "" Then
            Me.ApplicationTitle.Text = My.Application.Info.Title
        Else
            Me.ApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        ' The design-time text serves as the format string, so {0} and {1} receive major and
        ' minor; version 2.3 shows as 2.3.
        Me.Verzija.Text = System.String.Format(Me.Verzija.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor)
        Me.Izradio.Text = "Izradio: " & My.Application.Info.CompanyName
        ' Start 9 is the length of "Izradio: ", so the link covers the company name.
        Me.Izradio.Links.Add(9, My.Application.Info.CompanyName.Length, "mailto:autor@autor.example?Subject=" & Me.ProductName & " v" & Me.ProductVersion)
        Me.Koristenje.Text = My.Application.Info.Trademark
        Me.Copyright.Text = My.Application.Info.Copyright
    End Sub

    Private Sub email_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Izradio.LinkClicked
        Izradio.LinkVisited = True
        ' Process.Start passes the stored mailto string to the shell, which opens the default mail
        ' handler.
        System.Diagnostics.Process.Start(e.Link.LinkData.ToString())
    End Sub
End Class
