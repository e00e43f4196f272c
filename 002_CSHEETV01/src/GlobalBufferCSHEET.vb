''' <summary>
''' Der eine Datensatz des Moduls: Formular, Speichern/Laden und Word-Ausgabe arbeiten auf bau.
''' </summary>
Public Module GlobalBufferCSHEET

    Public bau As gurkeCSHEET

End Module
