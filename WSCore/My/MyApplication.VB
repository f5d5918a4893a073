Imports System.Windows.Forms

Namespace My
    Partial Friend Class MyApplication


    End Class
End Namespace
