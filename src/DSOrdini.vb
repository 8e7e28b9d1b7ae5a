Partial Class DSOrdini
End Class
