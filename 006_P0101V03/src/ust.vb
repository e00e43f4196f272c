Imports P0101V03.GlobalBufferV3

''' <summary>
''' Die Felder von bau, die START.13.vb (KlappenAbmessungGewicht) ohne "bau." liest, unter ihren
''' Namen: jede Eigenschaft liest bau, es gibt keine zweite Kopie der Daten.
''' </summary>
Public Module ust

    ''' <summary>
    ''' Read-only and evaluated on every access, so a caller always gets the value bau holds at that
    ''' moment; nothing is cached here, and any change has to be written to bau itself because the
    ''' module has no setter.
    ''' </summary>
    Public ReadOnly Property form1_GewaehlteSerie As Integer
        Get
            Return bau.form1_GewaehlteSerie
        End Get
    End Property
    Public ReadOnly Property form1_dnpos As Integer
        Get
            Return bau.form1_dnpos
        End Get
    End Property
    ''' <summary>
    ''' form1_dn and form1_d0 are returned as Single, so callers can use them in size calculations
    ''' without converting.
    ''' </summary>
    Public ReadOnly Property form1_dn As Single
        Get
            Return bau.form1_dn
        End Get
    End Property
    Public ReadOnly Property form1_d0 As Single
        Get
            Return bau.form1_d0
        End Get
    End Property
    ''' <summary>
    ''' The connection texts come in the variants 803neu, 802 and 801 and are returned unchanged,
    ''' without Trim, so a caller compares the raw field.
    ''' </summary>
    Public ReadOnly Property form1_GewaehlterAnschluss803neu As String
        Get
            Return bau.form1_GewaehlterAnschluss803neu
        End Get
    End Property
    Public ReadOnly Property form1_GewaehlterAnschluss802 As String
        Get
            Return bau.form1_GewaehlterAnschluss802
        End Get
    End Property
    Public ReadOnly Property form1_GewaehlterAnschluss801 As String
        Get
            Return bau.form1_GewaehlterAnschluss801
        End Get
    End Property
    ''' <summary>
    ''' The drive selections follow the same three variants as the connection texts, each as an
    ''' Integer code that this module does not interpret.
    ''' </summary>
    Public ReadOnly Property form1_GewaehlterAntrieb803neu As Integer
        Get
            Return bau.form1_GewaehlterAntrieb803neu
        End Get
    End Property
    Public ReadOnly Property form1_GewaehlterAntrieb802 As Integer
        Get
            Return bau.form1_GewaehlterAntrieb802
        End Get
    End Property
    Public ReadOnly Property form1_GewaehlterAntrieb801 As Integer
        Get
            Return bau.form1_GewaehlterAntrieb801
        End Get
    End Property
    ''' <summary>
    ''' The housing and connection material strings are passed through as is, like the connection
    ''' texts.
    ''' </summary>
    Public ReadOnly Property form1_GehaeuseWerkstoff As String
        Get
            Return bau.form1_GehaeuseWerkstoff
        End Get
    End Property
    Public ReadOnly Property form1_Anschlusswerkstoff As String
        Get
            Return bau.form1_Anschlusswerkstoff
        End Get
    End Property
    ''' <summary>
    ''' The three KMasseFlag values belong to the variants 803neu, 802 and 801 and are handed on as
    ''' plain Integers; the module gives them no meaning of its own.
    ''' </summary>
    Public ReadOnly Property form1_803neu_KMasseFlag As Integer
        Get
            Return bau.form1_803neu_KMasseFlag
        End Get
    End Property
    Public ReadOnly Property form1_802_KMasseFlag As Integer
        Get
            Return bau.form1_802_KMasseFlag
        End Get
    End Property
    Public ReadOnly Property form1_801_KMasseFlag As Integer
        Get
            Return bau.form1_801_KMasseFlag
        End Get
    End Property

End Module
