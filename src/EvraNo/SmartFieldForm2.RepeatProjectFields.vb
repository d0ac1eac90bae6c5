' Declares, as fields of one partial form class, the controls of a Windows CE form: two menu
' items, an input panel, a tab control, three tab pages, four panels, text boxes, labels and one
' combo box. WithEvents lets code in this class handle their events through Handles clauses. These
' lines create no instances, so each field stays Nothing until it is assigned.
Namespace EvraNo
Partial Class SmartFieldForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Friend makes these fields reachable from any code in the same assembly, not only from this
    ''' form.
    ''' </summary>
    Friend WithEvents cmdBewaar As System.Windows.Forms.MenuItem
    Friend WithEvents cmdTerug As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' This InputPanel from Microsoft.WindowsCE.Forms controls the device's soft input panel and
    ''' raises EnabledChanged when it is shown or hidden.
    ''' </summary>
    Friend WithEvents SIP As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents pnlAchtergrond As System.Windows.Forms.Panel
    Friend WithEvents tabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtVeldwerkbureau As System.Windows.Forms.TextBox
    Friend WithEvents txtProjectNummer As System.Windows.Forms.TextBox
    Friend WithEvents lblBestandsnaam As System.Windows.Forms.Label
    Friend WithEvents label7 As System.Windows.Forms.Label
    Friend WithEvents label6 As System.Windows.Forms.Label
    Friend WithEvents label5 As System.Windows.Forms.Label
    Friend WithEvents label2 As System.Windows.Forms.Label
    Friend WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents lblProjectID As System.Windows.Forms.Label
    Friend WithEvents tabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtPLMobiel As System.Windows.Forms.TextBox
    Friend WithEvents txtProjectleider As System.Windows.Forms.TextBox
    Friend WithEvents txtOpdrgMobiel As System.Windows.Forms.TextBox
    Friend WithEvents txtContactpersoon As System.Windows.Forms.TextBox
    Friend WithEvents txtOpdrachtgever As System.Windows.Forms.TextBox
    Friend WithEvents label17 As System.Windows.Forms.Label
    Friend WithEvents label21 As System.Windows.Forms.Label
    Friend WithEvents label26 As System.Windows.Forms.Label
    Friend WithEvents label28 As System.Windows.Forms.Label
    Friend WithEvents label30 As System.Windows.Forms.Label
    Friend WithEvents label3 As System.Windows.Forms.Label
    Friend WithEvents tabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents panel4 As System.Windows.Forms.Panel
    ''' <summary>
    ''' This is the only ComboBox among these fields.
    ''' </summary>
    Friend WithEvents cboVeiligheidsniveau As System.Windows.Forms.ComboBox
    Friend WithEvents txtLocatieLand As System.Windows.Forms.TextBox
    Friend WithEvents txtLocatiePlaats As System.Windows.Forms.TextBox
End Class
End Namespace
