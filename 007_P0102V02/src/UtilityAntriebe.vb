Imports DatenLibrary
Imports System.Drawing
Imports System.Windows.Forms

Partial Module UtilityAntriebe

#Region "Konstanten"
    ''' <summary>
    ''' Default friction coefficients, kept as separate constants though both equal.
    ''' </summary>
    Const ConstMyGerf As Double = 0.15
    Const ConstMyGmin As Double = 0.15
    'Festigkeit/Momentwert zulässige Toleranz
    ''' <summary>
    ''' Both factors are passed on by value. ConstFestigkeitToleranz becomes V3o2MindFaktor for the
    ''' strength check. ConstMomentToleranz becomes FlaecheFaktorArmatur for the handwheel and drive
    ''' selection.
    ''' </summary>
    Const ConstMomentToleranz As Single = 0.95

#End Region

End Module
