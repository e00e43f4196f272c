''' <summary>
''' BABSY32 hat keinen eigenen Datensatz: bau ist der Deckblatt-Satz (CSHEETRecord.vb aus
''' 002_CSHEETV01), den die gemeinsame Utility beim Namen ruft.
''' </summary>
Public Module GlobalBufferBABSY32

    Public bau As gurkeCSHEET

End Module
