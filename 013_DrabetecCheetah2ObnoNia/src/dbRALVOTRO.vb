Partial Class dbRALVOTRO
End Class


Partial Class dbRALVOTRO
End Class
