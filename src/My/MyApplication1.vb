Namespace My
    Friend Class MyApplication1
    End Class
End Namespace
