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
    Const ConstMomentToleranz As Single = 0.95

#End Region

End Module
