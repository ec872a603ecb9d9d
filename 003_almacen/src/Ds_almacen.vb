Partial Class Ds_almacen
End Class
