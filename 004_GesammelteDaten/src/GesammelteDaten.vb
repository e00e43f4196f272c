' Reads supplier equipment data from one XML file by passing the file to a reader method picked by
' a text code. The caller gives the code, a folder and a file name. The function joins these into
' a path and runs the OriVendat_ reader whose code matches. The reader gets the path, the internal
' module version and Fehler by reference. Whatever status the reader leaves in Fehler is what the
' function returns, and the dispatcher keeps no state of its own between calls.
Partial Public Class GesammelteDaten

#Region "Variablen"

#End Region

#Region "Funktionen"


    ''' <summary>
    ''' The result and the ByRef Fehler always end with the same value, so a caller can check either
    ''' one. The was code picks the reader regardless of case. Datei and Ordner are used only to
    ''' build the path handed on, and ModulVersionIntern is passed to the reader unchanged.
    ''' </summary>
    Public Function LeseArmaturenDaten(ByVal was As String, ByVal DialogSprache As Integer, ByVal Datei As String, ByVal Ordner As String, ByVal ModulVersionIntern As String, ByRef Fehler As Integer) As Integer
        Dim i1 As Integer
        Dim i2 As Integer
        Dim i3 As Integer
        Dim i4 As Integer
        Dim i5 As Integer
        Dim i6 As Integer
        Dim i7 As Integer
        Dim i8 As Integer
        Dim i9 As Integer
        Dim i10 As Integer
        Dim i11 As Integer
        Dim i12 As Integer
        Dim i13 As Integer
        Dim i14 As Integer
        Dim i15 As Integer
        Dim i16 As Integer
        Dim i17 As Integer
        Dim i18 As Integer
        Dim i19 As Integer
        Dim i20 As Integer
        Dim ii20 As Integer
        Dim i21 As Integer
        Dim i22 As Integer
        Dim i23 As Integer
        Dim i24 As Integer
        Dim i25 As Integer
        Dim i26 As Integer
        Dim i27 As Integer
        Dim i28 As Integer
        Dim i29 As Integer
        Dim i30 As Integer
        Dim i31 As Integer
        Dim i32 As Integer
        Dim i33 As Integer
        Dim i34 As Integer
        Dim i35 As Integer
        Dim i36 As Integer
        Dim i37 As Integer
        Dim i38 As Integer
        Dim i39 As Integer
        Dim i40 As Integer
        Dim i41 As Integer
        Dim i42 As Integer
        Dim i43 As Integer

        ' Holds the full path, built once below and passed unchanged to whichever reader runs.
        Dim xmlDatei As String = ""

        ' Fehler is cleared first; the reader that runs sets it to its error number, and the
        ' return value carries the same number. An unknown code runs no reader and gives 0.
        Fehler = 0

        ' Upper-casing lets "auma" or "Auma" reach the AUMA reader. Because was is ByVal, the
        ' caller's string stays as it was. If was is Nothing, ToUpper throws a
        ' NullReferenceException before Fehler is returned and before any reader runs.
        was = was.ToUpper()
        ' Folder and file are joined without a separator, so Ordner must end with one, e.g.
        ' "C:\Daten\" & "x.xml" gives "C:\Daten\X.XML". Only the file name is upper-cased, so
        ' the folder is also found where the file system tells case apart.
        xmlDatei = Ordner & UCase(Datei)

        ' These are separate If blocks rather than ElseIf, and their order does not matter because
        ' each code matches only one block. Each reader writes its status into Fehler.
        If was = "AUMA" Then
            ' Example: was = "auma", Ordner = "D:\In\", Datei = "a.xml" runs OriVendat_AntriebAUMA
            ' with "D:\In\A.XML".
            OriVendat_AntriebAUMA(xmlDatei, ModulVersionIntern, Fehler)
        End If

        If was = "EMG" Then
            OriVendat_AntriebEMG(xmlDatei, ModulVersionIntern, Fehler)
        End If

        If was = "STI" Then
            OriVendat_AntriebSTI(xmlDatei, ModulVersionIntern, Fehler)
        End If

        ' The compare is on the whole string, so "STI-OH" runs only this reader and not the plain
        ' "STI" one. A code such as "STI-OH " with a trailing space matches no block at all.
        If was = "STI-OH" Then
            OriVendat_AntriebSTI_OH(xmlDatei, ModulVersionIntern, Fehler)
        End If

        If was = "STI-MH" Then
            OriVendat_AntriebSTI_MH(xmlDatei, ModulVersionIntern, Fehler)
        End If

        If was = "NIWATEC" Then
            OriVendat_AntriebNIWATEC(xmlDatei, ModulVersionIntern, Fehler)
        End If

        ' The three gearbox codes must be written out in full here; a short form such as "MG" runs
        ' no reader.
        If was = "GETRIEBEKG" Then
            OriVendat_GetriebeKG(xmlDatei, ModulVersionIntern, Fehler)
        End If

        If was = "GETRIEBESG" Then
            OriVendat_GetriebeSG(xmlDatei, ModulVersionIntern, Fehler)
        End If

        If was = "MASTERGEAR" Then
            OriVendat_GetriebeMG(xmlDatei, ModulVersionIntern, Fehler)
        End If

        ' "MAXEB1" does not match "MAXEB10", since equality needs the whole text to agree.
        ' "MAXEB10" therefore reaches only the reader at the MAXEB10 block.
        If was = "MAXEB1" Then
            OriVendat_Maxeb1(xmlDatei, ModulVersionIntern, Fehler)
        End If

        If was = "MAXEB2" Then
            OriVendat_Maxeb2(xmlDatei, ModulVersionIntern, Fehler)
        End If

        If was = "MAXEB3" Then
            OriVendat_Maxeb3(xmlDatei, ModulVersionIntern, Fehler)
        End If

        If was = "MAXEB4" Then
            OriVendat_Maxeb4(xmlDatei, ModulVersionIntern, Fehler)
        End If

        If was = "MAXEB5" Then
            OriVendat_Maxeb5(xmlDatei, ModulVersionIntern, Fehler)
        End If

        If was = "MAXEB6" Then
            OriVendat_Maxeb6(xmlDatei, ModulVersionIntern, Fehler)
        End If

        If was = "MAXEB7" Then
            OriVendat_Maxeb7(xmlDatei, ModulVersionIntern, Fehler)
        End If

        If was = "MAXEB8" Then
            OriVendat_Maxeb8(xmlDatei, ModulVersionIntern, Fehler)
        End If

        If was = "MAXEB9" Then
            OriVendat_Maxeb9(xmlDatei, ModulVersionIntern, Fehler)
        End If

        If was = "MAXEB10" Then
            OriVendat_Maxeb10(xmlDatei, ModulVersionIntern, Fehler)
        End If

        ' The A codes come in pairs ending in 01 and 02, and each code of a pair has its own
        ' reader.
        If was = "A0101" Then
            OriVendat_A0101(xmlDatei, ModulVersionIntern, Fehler)
        End If

        If was = "A0102" Then
            OriVendat_A0102(xmlDatei, ModulVersionIntern, Fehler)
        End If

        If was = "A0201" Then
            OriVendat_A0201(xmlDatei, ModulVersionIntern, Fehler)
        End If

        If was = "A0202" Then
            OriVendat_A0202(xmlDatei, ModulVersionIntern, Fehler)
        End If

        If was = "A0301" Then
            OriVendat_A0301(xmlDatei, ModulVersionIntern, Fehler)
        End If

        If was = "A0302" Then
            OriVendat_A0302(xmlDatei, ModulVersionIntern, Fehler)
        End If

        If was = "A0601" Then
            OriVendat_A0601(xmlDatei, ModulVersionIntern, Fehler)
        End If

        If was = "A0602" Then
            OriVendat_A0602(xmlDatei, ModulVersionIntern, Fehler)
        End If

        ' "A0602MOM" runs its own reader, separate from the one for "A0602".
        If was = "A0602MOM" Then
            OriVendat_A0602MOM(xmlDatei, ModulVersionIntern, Fehler)
        End If

        If was = "A0701" Then
            OriVendat_A0701(xmlDatei, ModulVersionIntern, Fehler)
        End If

        If was = "A0702" Then
            OriVendat_A0702(xmlDatei, ModulVersionIntern, Fehler)
        End If

        If was = "A0801" Then
            OriVendat_A0801(xmlDatei, ModulVersionIntern, Fehler)
        End If

        If was = "A0802" Then
            OriVendat_A0802(xmlDatei, ModulVersionIntern, Fehler)
        End If

        If was = "A0901" Then
            OriVendat_A0901(xmlDatei, ModulVersionIntern, Fehler)
        End If

        If was = "A0902" Then
            OriVendat_A0902(xmlDatei, ModulVersionIntern, Fehler)
        End If

        If was = "A1001" Then
            OriVendat_A1001(xmlDatei, ModulVersionIntern, Fehler)
        End If

        If was = "A1002" Then
            OriVendat_A1002(xmlDatei, ModulVersionIntern, Fehler)
        End If

        If was = "A1101" Then
            OriVendat_A1101(xmlDatei, ModulVersionIntern, Fehler)
        End If

        If was = "A1102" Then
            OriVendat_A1102(xmlDatei, ModulVersionIntern, Fehler)
        End If

        If was = "A1201" Then
            OriVendat_A1201(xmlDatei, ModulVersionIntern, Fehler)
        End If

        If was = "A1202" Then
            OriVendat_A1202(xmlDatei, ModulVersionIntern, Fehler)
        End If

        If was = "A1301" Then
            OriVendat_A1301(xmlDatei, ModulVersionIntern, Fehler)
        End If

        If was = "A1302" Then
            OriVendat_A1302(xmlDatei, ModulVersionIntern, Fehler)
        End If

        If was = "A1401" Then
            OriVendat_A1401(xmlDatei, ModulVersionIntern, Fehler)
        End If

        If was = "A1402" Then
            OriVendat_A1402(xmlDatei, ModulVersionIntern, Fehler)
        End If

        ' Fehler is read only after every block has been checked, so it holds the value written by
        ' the one reader that ran.
        Return Fehler
    End Function

#End Region

End Class
