Public Class Dialog_Befehlseingabe

End Class
