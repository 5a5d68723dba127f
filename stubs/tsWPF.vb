' Stand-in for the maker's WPF library tsWPF (WPF does not run here): the control type of the
' calling application, which bdOficinaConcursos only stores.
Namespace tsWPF
    Public Class tsUserControl
    End Class
End Namespace
