' Declares the fields of the START form: two input-field groups, each with a fixed count and a
' pair of unsized string arrays, a Boolean flag, and the Windows Forms controls it shows (toolbar
' buttons, status bar panels, text boxes, labels, combo box, result pictures). The controls are
' held in WithEvents fields, so methods with Handles clauses on those fields receive their events.
' No field gets a value here: every array and control reference starts as Nothing, the flag as
' False and the numeric fields as zero, until other code assigns them.
Imports System.Resources

Imports System.ComponentModel


Partial Public Class START
    Inherits System.Windows.Forms.Form

    ' Konstante für Eingabefelder: Anzahl und Prüftabelle
    Const eanz0 As Short = 0
    ''' <summary>
    ''' With eanz0 equal to 0, group 0 has no input fields. Its two arrays are declared without
    ''' bounds, so they stay Nothing and indexing them before a ReDim or assignment throws a
    ''' NullReferenceException.
    ''' </summary>
    Dim efelder0() As String
    Dim erlaubt0() As String
    ''' <summary>
    ''' Group 1 expects 32 fields, but efelder1 and erlaubt1 are unsized like the group 0 arrays, so
    ''' they must be allocated or filled before any code reads them by index.
    ''' </summary>
    Const eanz1 As Short = 32
    Dim efelder1() As String
    Dim erlaubt1() As String

    ''' <summary>
    ''' Because the field is declared WithEvents, assigning another Label to it moves any
    ''' Handles-bound event handlers from the old label to the new one.
    ''' </summary>
    Friend WithEvents LabelNichtFreiInfoX As System.Windows.Forms.Label

    ''' <summary>
    ''' A class-level Dim is Private, and this flag reads False until code sets it.
    ''' </summary>
    Dim NichtAusfuehren As Boolean

    ''' <summary>
    ''' Holds an IContainer that is Nothing until assigned, so any code that uses or disposes it
    ''' must first check that it has been set.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents Text0_0 As System.Windows.Forms.TextBox
    Friend WithEvents Label0_0 As System.Windows.Forms.Label
    Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Platzhalter1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Platzhalter2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Platzhalter3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents RTB1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Platzhalter4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton8 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton9 As System.Windows.Forms.ToolBarButton
    Friend WithEvents StatusBarPanelDateinamen As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanelSpeicherstatus As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanelBerechnungsstatus As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanelModulversion As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Platzhalter5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton10 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton11 As System.Windows.Forms.ToolBarButton
    Friend WithEvents GroupBoxErgebnis As System.Windows.Forms.GroupBox
    Friend WithEvents PBErgebnisNO As System.Windows.Forms.PictureBox
    Friend WithEvents LabelErgebnisOK As System.Windows.Forms.Label
    Friend WithEvents LabelErgebnisWARN As System.Windows.Forms.Label
    Friend WithEvents PBergebnisWARN As System.Windows.Forms.PictureBox
    Friend WithEvents PBErgebnisOK As System.Windows.Forms.PictureBox
    Friend WithEvents LabelErgebnisINFO As System.Windows.Forms.Label
    Friend WithEvents PBErgebnisINFO As System.Windows.Forms.PictureBox
    Friend WithEvents LabelErgebnisNO As System.Windows.Forms.Label
    Friend WithEvents Text1_0 As System.Windows.Forms.TextBox
    Friend WithEvents Label1_1 As System.Windows.Forms.Label
    Friend WithEvents Text1_1 As System.Windows.Forms.TextBox
    Friend WithEvents Text1_2 As System.Windows.Forms.TextBox
    Friend WithEvents Label1_3 As System.Windows.Forms.Label
    Friend WithEvents Label1_2 As System.Windows.Forms.Label
    Friend WithEvents Text1_3 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Combo1 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1_4 As System.Windows.Forms.Label
    Friend WithEvents Text1_4 As System.Windows.Forms.TextBox
    Friend WithEvents Label1_5 As System.Windows.Forms.Label
    Friend WithEvents Label1_6 As System.Windows.Forms.Label
    Friend WithEvents Label1_7 As System.Windows.Forms.Label
    Friend WithEvents Label1_8 As System.Windows.Forms.Label
    Friend WithEvents Label1_9 As System.Windows.Forms.Label
    Friend WithEvents Label1_10 As System.Windows.Forms.Label
    Friend WithEvents Text1_5 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' These four Single fields start at 0.0 until assigned.
    ''' </summary>
    Private j As Single
    Private k As Single
    Private m As Single
    Private q As Single

End Class
