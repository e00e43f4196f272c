''' <summary>
''' Wait and progress window of the suite (shared by every part): info lines, the updater's
''' copy lines and up to five progress bars.
''' </summary>
Public Class WAIT

End Class
