' Stand-in for the loader of the form's hidden resources, which the program does not ship.
' It loads nothing and decodes nothing: the form keeps what InitializeComponent gave it.
Namespace ldr
    Public Class a
        Public Shared Sub load_resources(form As Object)
        End Sub
    End Class
End Namespace
