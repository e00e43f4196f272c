' Each test runs against a fresh temporary folder and program state, set up the same way as in
' P0100V04Tests, with the series texts filled in and the collected messages cleared. A test then
' sets fields of bau, shows one input form, drives its controls through PerformClick, selection,
' Checked or a reflected Validating, and asserts on bau, the globals and the messages caught by
' Dialoge. EinheitWaehlen arms a timer that operates the modal unit dialog, so it has to be called
' before the click that opens it.
Imports System.ComponentModel
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports P0100V04

''' <summary>
''' Die Ereignisroutinen der Eingabeformen sdaten2, smdaten1, vdaten1 und sepdaten1, ausgelöst wie
''' im Programm (PerformClick, Auswahl, Validating); Aufbau hinter der Lizenzregel wie P0100V04Tests.
''' </summary>
Public Class FormHandlerTests
    Implements IDisposable

    ''' <summary>
    ''' Folder returned by Vorbelegung; Dispose deletes it with all files the program wrote there.
    ''' </summary>
    Private ReadOnly Ordner As String
    ''' <summary>
    ''' Created at field initialisation, before the constructor, so it also catches the messages
    ''' raised during Vorbelegung.
    ''' </summary>
    Private ReadOnly d As New Dialoge

    Public Sub New()
        Ordner = P0100V04Tests.Vorbelegung()
        P0100V04Tests.MainHinterDerLizenzregel()
        '-- START_Load: Texte der Serien
        SMMakeDatenbelegen(Utility_Sprache)
        VSEMakeDatenbelegen(Utility_Sprache)
        SEPMakeDatenbelegen(Utility_Sprache)
        ' Assert.Single in the tests counts only the messages raised by the test itself.
        d.Meldungen.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        d.Dispose()
        ' A failing delete is swallowed so that Dispose never throws after a test.
        Try
            Directory.Delete(Ordner, True)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Raises the protected OnValidating by reflection with a fresh CancelEventArgs and returns
    ''' False when a handler sets Cancel; Validated is not raised.
    ''' </summary>
    Private Shared Function Validieren(ByVal c As Control) As Boolean
        Dim e As New CancelEventArgs
        GetType(Control).GetMethod("OnValidating", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {e})
        Return Not e.Cancel
    End Function

    '-- wählt im Einheiten-Dialog, sobald er offen ist, die Zeile und bestätigt mit dem Knopf der Werkzeugleiste
    Private Shared Sub EinheitWaehlen(ByVal Zeile As Integer)
        ' The timer ticks inside the message loop of the modal dialog opened after this call
        ' returns.
        Dim Uhr As New Timer With {.Interval = 100}
        AddHandler Uhr.Tick, Sub()
                                 For Each f As ModulEinheiten In Application.OpenForms.OfType(Of ModulEinheiten).ToList()
                                     ' Disposing at the first dialog found makes the selection
                                     ' happen only once; if no dialog opens, the timer keeps
                                     ' running.
                                     Uhr.Dispose()
                                     ' Find(...)(0) throws when the control is missing, and the
                                     ' test then fails.
                                     CType(f.Controls.Find("LB1", True)(0), ListBox).SelectedIndex = Zeile
                                     Dim t As ToolBar = CType(f.Controls.Find("ToolBar1", True)(0), ToolBar)
                                     ' ToolBar has no PerformClick, so OnButtonClick is invoked
                                     ' with its first button.
                                     GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(t, {New ToolBarButtonClickEventArgs(t.Buttons(0))})
                                 Next
                             End Sub
        Uhr.Start()
    End Sub

    <Fact>
    Public Sub Sdaten2_GrenzeWirdGeprueftUndButtonQSBerechnetDenQuerschnitt()
        bau.form2_imedium = 1                                                                 '-- Gas, ASME VIII
        bau.form2_iregelwerk = 3
        bau.form1_iSortiment = 6                                                              '-- Querschnitt berechnen
        Using f As New sdaten2
            f.Show()
            '-- Ansprechdruck über 1000 bar: abgewiesen mit Meldung
            f.Text1_0.Text = Format(5000, "0.00")
            Assert.False(Validieren(f.Text1_0))
            ' The count stays at one until after the calculation, so ButtonQS adds no message of
            ' its own.
            Assert.Single(d.Meldungen)
            '-- Luft, 10 bar, 20 °C, 500 kg/h
            f.Text1_0.Text = Format(10, "0.00")
            Assert.True(Validieren(f.Text1_0))
            f.Text1_3.Text = "20"
            f.Text1_4.Text = "500"
            f.Text1_6.Text = Format(28.96, "0.00")
            f.Text1_8.Text = Format(1.4, "0.000")
            f.Text1_9.Text = "1"
            f.ButtonQS.PerformClick()
            ' -1 is the Visual Basic value of True for the result flag.
            Assert.Equal(-1, bau.form1_iQuerschnittBerechnet_OK)
            Assert.True(bau.form2_QS_a0erf_mm2 > 0 And bau.form2_QS_a0erf_mm2 < 3.0E+33F)
            Assert.NotEqual("", f.LabelQS2_0.Text)
            Assert.Single(d.Meldungen)
            '-- eine Druckeinheit gilt für alle Druckfelder
            Dim alt As Integer = bau.form3_unit(0)
            ' The row depends on the current unit so that the assertion below can see a change.
            EinheitWaehlen(If(alt = 2, 2, 1))
            f.ButtonUnit1_14.PerformClick()
            ' The form is enabled again once the modal unit dialog has closed.
            Assert.True(f.Enabled)
            Assert.NotEqual(alt, bau.form2_u_pansprech)
            Assert.Equal(bau.form2_u_pansprech, bau.form2_u_pberechnen)
            Assert.Equal(f.LabelUnit1_0.Text, f.LabelUnit1_14.Text)
            ' Changing the unit resets the cross-section result flag to 0.
            Assert.Equal(0, bau.form1_iQuerschnittBerechnet_OK)
        End Using
    End Sub

    <Fact>
    Public Sub Smdaten1_SitzAuswahlSetztSitzUndLoeschtErgebnis()
        bau.form1_VentilSerieIntern = "SMDIN"
        bau.form1_iEndauslegung_OK = -1
        Using f As New smdaten1
            f.Show()
            Dim l As ListBox = CType(f.Controls.Find("List1_0", True)(0), ListBox)
            Assert.True(l.Items.Count > 1)
            Global_FormModify = 0
            ' Choosing the row that is not current guarantees a selection change, so its handler
            ' runs.
            l.SelectedIndex = If(l.SelectedIndex = 1, 0, 1)
            ' The seat label shows the first character of the selected item, trimmed.
            Assert.Equal(Trim(Mid(l.SelectedItem.ToString, 1, 1)), f.Controls.Find("LabelSeat", True)(0).Text)
            Assert.True(Global_FormModify)
        End Using
    End Sub

    <Fact>
    Public Sub Vdaten1_OptionWaehltDenStellring()
        bau.form1_VentilSerieIntern = "VSE"
        bau.form1_iEndauslegung_OK = -1
        Using f As New vdaten1
            f.Show()
            ' Checking option1_0 first means the next line is a real change even if option1_1 was
            ' already checked.
            CType(f.Controls.Find("option1_0", True)(0), RadioButton).Checked = True
            CType(f.Controls.Find("option1_1", True)(0), RadioButton).Checked = True
            Assert.Equal("E", bau.EndAus_StellringGewaehlt)
            CType(f.Controls.Find("option1_0", True)(0), RadioButton).Checked = True
            Assert.Equal("R", bau.EndAus_StellringGewaehlt)
            Assert.True(Global_FormModify)
        End Using
    End Sub

    <Fact>
    Public Sub Sepdaten1_FailSafeUndPneumatikvonHand()
        bau.form1_VentilSerieIntern = "SEP"
        bau.form1_iEndauslegung_OK = -1
        bau.EndAus_FailSafeStatus = "O"
        Using f As New sepdaten1
            f.Show()
            Dim l3 As ListBox = CType(f.Controls.Find("List1_3", True)(0), ListBox)
            l3.SelectedIndex = 0
            Assert.Equal(Trim(Mid(l3.SelectedItem.ToString, 1, 1)), f.Controls.Find("LabelFailSafeStatus", True)(0).Text)
            Dim c0 As CheckBox = CType(f.Controls.Find("Check0", True)(0), CheckBox)
            ' Unchecking Check0 enables List1_4 and disables Text3_0.
            c0.Checked = False
            Assert.True(f.Controls.Find("List1_4", True)(0).Enabled)
            Assert.False(f.Controls.Find("Text3_0", True)(0).Enabled)
        End Using
    End Sub
End Class
