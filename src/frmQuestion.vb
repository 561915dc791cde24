'' Asks before writing to the module : OK -> write, Cancel or closing -> no write
Public Class frmQuestion

End Class
