Partial Class Ds
End Class
