' Declares the state of a Windows Forms window: a constant, two string arrays, an integer counter
' and a long run of control references. No method is declared, so nothing here reads or writes
' these fields. The declarations only fix their names, types and access. Every control field is
' Friend and WithEvents, so event handlers can attach through Handles clauses and other code in
' the same assembly can reach them. The data fields and the component container stay Private. No
' field is initialised, so each control reference and both arrays start as Nothing, and the
' integer starts at zero.
Imports System.Windows.Forms
Imports System.IO.FileStream
Imports System.Drawing.Imaging
Imports ADLabelEx.myNNAZProgs
Partial Public Class sdaten7

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' As a Const of type Short, zero is substituted at each use at compile time, so changing it
    ''' means recompiling; mixing it with Integer values in arithmetic widens the result to Integer.
    ''' </summary>
    Private Const eanz1 As Short = 0 'geändert von 1 auf 0 und Grafik raus, da kein Cv bei aufspaltenden Sachnummern möglich
    ''' <summary>
    ''' The empty parentheses declare a one-dimensional String array with no bounds, so the field is
    ''' Nothing until ReDim or an assignment gives it elements; reading Length or an index before
    ''' that throws a NullReferenceException.
    ''' </summary>
    Private efelder1() As String
    Private erlaubt1() As String
    ''' <summary>
    ''' Starts at zero when the form object is created and holds values up to 2,147,483,647;
    ''' exceeding that in checked arithmetic raises an OverflowException.
    ''' </summary>
    Private AnzahlZuBerechneneSerien As Integer

    ''' <summary>
    ''' With WithEvents, assigning a new control to the field moves any Handles-clause handlers from
    ''' the old object to the new one, and assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The check boxes are declared in the order 1, 2, 4, 3; field order does not affect layout or
    ''' tab order, which come from each control's Location, TabIndex and its place in a Controls
    ''' collection.
    ''' </summary>
    Friend WithEvents CB1 As System.Windows.Forms.CheckBox
    Friend WithEvents CB2 As System.Windows.Forms.CheckBox
    Friend WithEvents CB4 As System.Windows.Forms.CheckBox
    Friend WithEvents CB3 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBoxErgebnis As System.Windows.Forms.GroupBox
    Friend WithEvents LabelErgebnisOK1 As System.Windows.Forms.Label
    Friend WithEvents PBergebnisOK1 As System.Windows.Forms.PictureBox
    Friend WithEvents PBErgebnisNO As System.Windows.Forms.PictureBox
    Friend WithEvents LabelErgebnisOK As System.Windows.Forms.Label
    Friend WithEvents LabelErgebnisWARN As System.Windows.Forms.Label
    Friend WithEvents PBergebnisWARN As System.Windows.Forms.PictureBox
    Friend WithEvents PBErgebnisOK As System.Windows.Forms.PictureBox
    Friend WithEvents LabelErgebnisINFO As System.Windows.Forms.Label
    Friend WithEvents PBErgebnisINFO As System.Windows.Forms.PictureBox
    Friend WithEvents LabelErgebnisNO As System.Windows.Forms.Label
    Friend WithEvents PB1 As System.Windows.Forms.PictureBox
    Friend WithEvents PB4 As System.Windows.Forms.PictureBox
    Friend WithEvents PB3 As System.Windows.Forms.PictureBox
    Friend WithEvents PB2 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Declaring the pages and list views as fields does not nest them; a list view shows on a page
    ''' only after it is added to that page's Controls collection, and a page only after it is added
    ''' to TCVSE.TabPages.
    ''' </summary>
    Friend WithEvents TCVSE As System.Windows.Forms.TabControl
    Friend WithEvents VSE_HAUBE_TP1 As System.Windows.Forms.TabPage
    Friend WithEvents LV_VSE_0 As System.Windows.Forms.ListView
    Friend WithEvents VSE1_0 As System.Windows.Forms.ColumnHeader
    Friend WithEvents VSE2_0 As System.Windows.Forms.ColumnHeader
    Friend WithEvents VSE3_0 As System.Windows.Forms.ColumnHeader
    Friend WithEvents VSE4_0 As System.Windows.Forms.ColumnHeader
    Friend WithEvents VSE5_0 As System.Windows.Forms.ColumnHeader
    Friend WithEvents VSE6_0 As System.Windows.Forms.ColumnHeader
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents VSE_HAUBE_TP2 As System.Windows.Forms.TabPage
    Friend WithEvents LV_VSE_1 As System.Windows.Forms.ListView
    Friend WithEvents VSE1_1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents VSE2_1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents VSE3_1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents VSE4_1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents VSE5_1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents VSE6_1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents VSE_HAUBE_TP3 As System.Windows.Forms.TabPage
    Friend WithEvents LV_VSE_2 As System.Windows.Forms.ListView
    Friend WithEvents VSE1_2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents VSE2_2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents VSE3_2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents VSE4_2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents VSE5_2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents VSE6_2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents VSE_HAUBE_TP4 As System.Windows.Forms.TabPage
    Friend WithEvents VSE_HAUBE_TP5 As System.Windows.Forms.TabPage
    Friend WithEvents LV_VSE_4 As System.Windows.Forms.ListView
    Friend WithEvents VSE1_4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents VSE2_4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents VSE3_4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents VSE4_4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents VSE5_4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents VSE6_4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents LV_VSE_5 As System.Windows.Forms.ListView
    Friend WithEvents VSE1_5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents VSE2_5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents VSE3_5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents VSE4_5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents VSE5_5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents VSE6_5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' A ColumnHeader appears only once it is added to a ListView's Columns collection; the prefix
    ''' of its field name does not bind it to any list view.
    ''' </summary>
    Friend WithEvents SM7_C As System.Windows.Forms.ColumnHeader
    Friend WithEvents SM7_B As System.Windows.Forms.ColumnHeader
    Friend WithEvents SAPI7_B As System.Windows.Forms.ColumnHeader
    Friend WithEvents SAPI7_O As System.Windows.Forms.ColumnHeader
    Friend WithEvents SAPI7_C As System.Windows.Forms.ColumnHeader
    Friend WithEvents SDIN7_B As System.Windows.Forms.ColumnHeader
    Friend WithEvents SDIN7_O As System.Windows.Forms.ColumnHeader
    Friend WithEvents SDIN7_C As System.Windows.Forms.ColumnHeader
    Friend WithEvents VSE7_0 As System.Windows.Forms.ColumnHeader
    Friend WithEvents VSE7_1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents VSE7_2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents VSE7_4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents VSE7_5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents SEP8_O As System.Windows.Forms.ColumnHeader
    Friend WithEvents SEP7_O As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' Unlike the control fields, this container is Private and has no WithEvents, so no Handles
    ''' clause can bind to its events and code outside the class cannot reach it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Two image lists exist, and which control draws from which is set through ImageList or
    ''' SmallImageList properties; an image index refers to a position in the list assigned to that
    ''' control.
    ''' </summary>
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' A ToolBar reports clicks for all its buttons through its own ButtonClick event, passing the
    ''' clicked ToolBarButton in the event arguments; the button field below exposes no Click event
    ''' of its own.
    ''' </summary>
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' A HelpProvider adds help to a control only after per-control calls such as SetHelpString or
    ''' SetHelpKeyword; declaring it alone gives no control any help.
    ''' </summary>
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' TabControl1 is separate from TabControl2, TCVSE, TCSAPI and TCSM; each tab control owns its
    ''' own TabPages collection, so a page can belong to only one of them at a time.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    ''' <summary>
    ''' The three SAPI list views share one column-header naming scheme, with the suffixes O, C and
    ''' B, but each ListView still needs its own ColumnHeader objects, because one header cannot
    ''' belong to two Columns collections.
    ''' </summary>
    Friend WithEvents LV_SAPI_O As System.Windows.Forms.ListView
    Friend WithEvents LV_SAPI_C As System.Windows.Forms.ListView
    Friend WithEvents LV_SAPI_B As System.Windows.Forms.ListView
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    ''' <summary>
    ''' A RichTextBox holds text in its Text and Rtf properties; assigning Rtf with content that is
    ''' not valid RTF throws an ArgumentException.
    ''' </summary>
    Friend WithEvents RTB1 As System.Windows.Forms.RichTextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents SAPI1_O As System.Windows.Forms.ColumnHeader
    Friend WithEvents SAPI2_O As System.Windows.Forms.ColumnHeader
    Friend WithEvents SAPI3_O As System.Windows.Forms.ColumnHeader
    Friend WithEvents SAPI1_C As System.Windows.Forms.ColumnHeader
    Friend WithEvents SAPI2_C As System.Windows.Forms.ColumnHeader
    Friend WithEvents SAPI3_C As System.Windows.Forms.ColumnHeader
    Friend WithEvents SAPI1_B As System.Windows.Forms.ColumnHeader
    Friend WithEvents SAPI2_B As System.Windows.Forms.ColumnHeader
    Friend WithEvents SAPI3_B As System.Windows.Forms.ColumnHeader
    Friend WithEvents SAPI_HAUBE_TP1 As System.Windows.Forms.TabPage
    Friend WithEvents SAPI_HAUBE_TP2 As System.Windows.Forms.TabPage
    Friend WithEvents SAPI_HAUBE_TP3 As System.Windows.Forms.TabPage
    Friend WithEvents SAPI4_B As System.Windows.Forms.ColumnHeader
    Friend WithEvents SAPI5_B As System.Windows.Forms.ColumnHeader
    Friend WithEvents SAPI4_O As System.Windows.Forms.ColumnHeader
    Friend WithEvents SAPI5_O As System.Windows.Forms.ColumnHeader
    Friend WithEvents SAPI4_C As System.Windows.Forms.ColumnHeader
    Friend WithEvents SAPI5_C As System.Windows.Forms.ColumnHeader
    Friend WithEvents SAPI6_O As System.Windows.Forms.ColumnHeader
    Friend WithEvents SAPI6_C As System.Windows.Forms.ColumnHeader
    Friend WithEvents SAPI6_B As System.Windows.Forms.ColumnHeader
    Friend WithEvents TCSAPI As System.Windows.Forms.TabControl
    ''' <summary>
    ''' These eighteen headers carry generic numbered names, so only the code that adds them to a
    ''' Columns collection decides which list view they label.
    ''' </summary>
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' Like TCVSE and TCSAPI, TCSM shows nothing until pages are added to its TabPages collection
    ''' and the control itself is added to a parent's Controls collection.
    ''' </summary>
    Friend WithEvents TCSM As System.Windows.Forms.TabControl
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' SM1_C and SM2_C follow the same pattern as SM7_C and SM7_B, and they are columns only once
    ''' added to a list view's Columns collection.
    ''' </summary>
    Friend WithEvents SM1_C As System.Windows.Forms.ColumnHeader
    Friend WithEvents SM2_C As System.Windows.Forms.ColumnHeader

End Class
