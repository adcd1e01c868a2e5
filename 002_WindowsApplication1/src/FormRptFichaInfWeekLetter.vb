''' <summary>
''' Declares a class, Friend by default, with no members, fields or behavior.
''' </summary>
Class FormRptFichaInfWeekLetter

End Class
