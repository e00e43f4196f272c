Partial Public Class GesammelteDaten

#Region "Variablen"

#End Region

#Region "Funktionen"


    ''' <summary>
    ''' Reads the data of one type, chosen by the code in was, from the file Datei in folder Ordner
    ''' by passing it to the matching OriVendat_ reader. The codes are all different, so at most one
    ''' reader runs, and an unknown code runs none.
    ''' </summary>
    Public Function LeseArmaturenDaten(ByVal was As String, ByVal DialogSprache As Integer, ByVal Datei As String, ByVal Ordner As String, ByVal ModulVersionIntern As String, ByRef Fehler As Integer) As Integer
        Dim functionReturnValue As Integer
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

        Dim xmlDatei As String = ""

        ' The return value and Fehler are set to 0 here and no later line changes them, so a
        ' caller gets 0 whichever reader ran.
        functionReturnValue = 0
        Fehler = 0

        ' Upper-casing lets the code match regardless of case, e.g. "maxeb1" selects MAXEB1. A
        ' code of Nothing throws here.
        was = was.ToUpper()
        ' Folder and file are joined without a separator, so Ordner must end with one, e.g.
        ' "C:\Daten\" & "x.xml" gives "C:\DATEN\X.XML". The reader receives the whole path
        ' upper-cased.
        xmlDatei = UCase(Ordner & Datei)

        ' These are separate If blocks rather than ElseIf, and their order does not matter because
        ' each code matches only one block. Each reader gets its own status variable.
        If was = "AUMA" Then
            OriVendat_AntriebAUMA(xmlDatei, ModulVersionIntern, i20)
        End If

        If was = "EMG" Then
            OriVendat_AntriebEMG(xmlDatei, ModulVersionIntern, i21)
        End If

        If was = "STI" Then
            OriVendat_AntriebSTI(xmlDatei, ModulVersionIntern, i23)
        End If

        If was = "STI-OH" Then
            OriVendat_AntriebSTI_OH(xmlDatei, ModulVersionIntern, i25)
        End If

        If was = "STI-MH" Then
            OriVendat_AntriebSTI_MH(xmlDatei, ModulVersionIntern, i24)
        End If

        If was = "NIWATEC" Then
            OriVendat_AntriebNIWATEC(xmlDatei, ModulVersionIntern, i22)
        End If

        If was = "GETRIEBEKG" Then
            OriVendat_GetriebeKG(xmlDatei, ModulVersionIntern, i26)
        End If

        If was = "GETRIEBESG" Then
            OriVendat_GetriebeSG(xmlDatei, ModulVersionIntern, i28)
        End If

        If was = "MASTERGEAR" Then
            OriVendat_GetriebeMG(xmlDatei, ModulVersionIntern, i27)
        End If

        If was = "MAXEB1" Then
            OriVendat_Maxeb1(xmlDatei, ModulVersionIntern, i29)
        End If

        If was = "MAXEB2" Then
            OriVendat_Maxeb2(xmlDatei, ModulVersionIntern, i31)
        End If

        If was = "MAXEB3" Then
            OriVendat_Maxeb3(xmlDatei, ModulVersionIntern, i32)
        End If

        If was = "MAXEB4" Then
            OriVendat_Maxeb4(xmlDatei, ModulVersionIntern, i33)
        End If

        If was = "MAXEB5" Then
            OriVendat_Maxeb5(xmlDatei, ModulVersionIntern, i34)
        End If

        If was = "MAXEB6" Then
            OriVendat_Maxeb6(xmlDatei, ModulVersionIntern, i35)
        End If

        If was = "MAXEB7" Then
            OriVendat_Maxeb7(xmlDatei, ModulVersionIntern, i36)
        End If

        If was = "MAXEB8" Then
            OriVendat_Maxeb8(xmlDatei, ModulVersionIntern, i37)
        End If

        If was = "MAXEB9" Then
            OriVendat_Maxeb9(xmlDatei, ModulVersionIntern, i38)
        End If

        ' Codes are compared as whole strings, so MAXEB10 does not also match the MAXEB1 block
        ' above.
        If was = "MAXEB10" Then
            OriVendat_Maxeb10(xmlDatei, ModulVersionIntern, i30)
        End If

        If was = "A0101" Then
            OriVendat_A0101(xmlDatei, ModulVersionIntern, i1)
        End If

        If was = "A0102" Then
            OriVendat_A0102(xmlDatei, ModulVersionIntern, i2)
        End If

        If was = "A0201" Then
            OriVendat_A0201(xmlDatei, ModulVersionIntern, i3)
        End If

        If was = "A0202" Then
            OriVendat_A0202(xmlDatei, ModulVersionIntern, i4)
        End If

        If was = "A0301" Then
            OriVendat_A0301(xmlDatei, ModulVersionIntern, i5)
        End If

        If was = "A0302" Then
            OriVendat_A0302(xmlDatei, ModulVersionIntern, i6)
        End If

        If was = "A0601" Then
            OriVendat_A0601(xmlDatei, ModulVersionIntern, i7)
        End If

        If was = "A0602" Then
            OriVendat_A0602(xmlDatei, ModulVersionIntern, i8)
        End If

        If was = "A0602MOM" Then
            OriVendat_A0602MOM(xmlDatei, ModulVersionIntern, i9)
        End If

        If was = "A0701" Then
            OriVendat_A0701(xmlDatei, ModulVersionIntern, i10)
        End If

        If was = "A0702" Then
            OriVendat_A0702(xmlDatei, ModulVersionIntern, i11)
        End If

        If was = "A0801" Then
            OriVendat_A0801(xmlDatei, ModulVersionIntern, i12)
        End If

        If was = "A0802" Then
            OriVendat_A0802(xmlDatei, ModulVersionIntern, i13)
        End If

        If was = "A0901" Then
            OriVendat_A0901(xmlDatei, ModulVersionIntern, i14)
        End If

        If was = "A0902" Then
            OriVendat_A0902(xmlDatei, ModulVersionIntern, i15)
        End If

        If was = "A1001" Then
            OriVendat_A1001(xmlDatei, ModulVersionIntern, i16)
        End If

        If was = "A1002" Then
            OriVendat_A1002(xmlDatei, ModulVersionIntern, i17)
        End If

        If was = "A1101" Then
            OriVendat_A1101(xmlDatei, ModulVersionIntern, i18)
        End If

        If was = "A1102" Then
            OriVendat_A1102(xmlDatei, ModulVersionIntern, i19)
        End If

        If was = "A1201" Then
            OriVendat_A1201(xmlDatei, ModulVersionIntern, i39)
        End If

        If was = "A1202" Then
            OriVendat_A1202(xmlDatei, ModulVersionIntern, ii20)
        End If

        If was = "A1301" Then
            OriVendat_A1301(xmlDatei, ModulVersionIntern, i40)
        End If

        If was = "A1302" Then
            OriVendat_A1302(xmlDatei, ModulVersionIntern, i41)
        End If

        If was = "A1401" Then
            OriVendat_A1401(xmlDatei, ModulVersionIntern, i42)
        End If

        If was = "A1402" Then
            OriVendat_A1402(xmlDatei, ModulVersionIntern, i43)
        End If

        Return functionReturnValue
    End Function

#End Region

End Class
