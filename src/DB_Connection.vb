Public Class DB_Connection

End Class
