Public Class Dialog_Ausgabedatenvorgabe

End Class
