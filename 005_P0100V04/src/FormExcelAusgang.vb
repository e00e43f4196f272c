<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormExcelAusgang
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each field below is declared Friend WithEvents, so code anywhere in the same assembly can
    ''' reach these controls, and a method of this class can handle their events with a Handles
    ''' clause. Assigning a new instance to such a field moves those handlers to the new object, and
    ''' assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents LabelAnlageProjekt As System.Windows.Forms.Label
    ''' <summary>
    ''' An ImageList only stores images. Its pictures appear only where a control is pointed at this
    ''' list through that control's own image list and image index properties.
    ''' </summary>
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    ''' <summary>
    ''' A ToolTip keeps the hint text for each control inside itself, set through its SetToolTip
    ''' method, rather than as a property of the control.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents LabelAuslieferungstermin As System.Windows.Forms.Label
    Friend WithEvents Label1_5 As System.Windows.Forms.Label
    Friend WithEvents Label1_4 As System.Windows.Forms.Label
    Friend WithEvents LabelAbnahme As System.Windows.Forms.Label
    Friend WithEvents LabelAnfrageBestellNr As System.Windows.Forms.Label
    Friend WithEvents Label1_3 As System.Windows.Forms.Label
    Friend WithEvents Label1_2 As System.Windows.Forms.Label
    Friend WithEvents LabelKunde As System.Windows.Forms.Label
    ''' <summary>
    ''' The ColumnHeader fields CH63 through CH122 form one numbered run of sixty columns. Their
    ''' display order comes from the order in which they are added to a ListView's Columns
    ''' collection, not from the numbers in their names.
    ''' </summary>
    Friend WithEvents CH63 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH64 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH65 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH66 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH67 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH68 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH69 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH70 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH71 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH72 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH73 As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' Visual Basic identifiers are case-insensitive, so Ch74 and CH74 are the same name. A new
    ''' column field must not use either spelling.
    ''' </summary>
    Friend WithEvents Ch74 As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' Renaming or renumbering a header field changes no column on screen by itself, because the
    ''' numbers exist only in the field names.
    ''' </summary>
    Friend WithEvents CH75 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH76 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH77 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH78 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH79 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH80 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH81 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH82 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH83 As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' Ch84 likewise already holds the name CH84 in any casing.
    ''' </summary>
    Friend WithEvents Ch84 As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' The run continues here after the second mixed-case name. Handlers bound with Handles clauses
    ''' must name each field as it is spelled in code, though Visual Basic ignores the case of the
    ''' letters.
    ''' </summary>
    Friend WithEvents CH85 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH86 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH87 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH88 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH89 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH90 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH91 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH92 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH93 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH94 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH95 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH96 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH97 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH98 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH99 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH100 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH101 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH102 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH103 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH104 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH105 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH106 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH107 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH108 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH109 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH110 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH111 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH112 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH113 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH114 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH115 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH116 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH117 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH118 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH119 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH120 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH121 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH122 As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' The ToolStrip hosts the three items declared after it. Each item appears on the strip only
    ''' once it is in the strip's Items collection, and its position in that collection sets its
    ''' order on screen.
    ''' </summary>
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    ''' <summary>
    ''' A ToolStripButton raises Click, which a method in this class can catch through this
    ''' WithEvents field with a Handles clause.
    ''' </summary>
    Friend WithEvents ToolStripEXIT As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' The separator draws a divider between neighbouring items and triggers no action of its own.
    ''' </summary>
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' A ToolStripLabel shows text or an image on the strip but, unlike a button, cannot take
    ''' keyboard focus.
    ''' </summary>
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel

    ''' <summary>
    ''' It holds Nothing until an instance is assigned, so any code that reads it must assign it
    ''' first or check for Nothing.
    ''' </summary>
    Private cmpFileListViewComparer As ListViewComparer
End Class
