Public Class AlarmeE1
End Class
