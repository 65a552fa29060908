' Tells how the program treats each port's data bits; 确定 closes it, nothing is read back.
Public Class DataBisForm
End Class
