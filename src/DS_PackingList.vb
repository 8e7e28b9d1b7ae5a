Partial Class DS_PackingList
End Class
