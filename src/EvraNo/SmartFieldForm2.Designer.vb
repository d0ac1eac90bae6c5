Namespace EvraNo
Partial Class SmartFieldForm2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Me._mainMenu = New System.Windows.Forms.MainMenu()
        Me.mnuItem = New System.Windows.Forms.MenuItem()
        Me.mnuItem2 = New System.Windows.Forms.MenuItem()
        Me.mnuFunction = New System.Windows.Forms.MenuItem()
        Me.mnuFunction_Exit = New System.Windows.Forms.MenuItem()
        Me.InputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel(Me._components)
        Me.pnlTAX = New System.Windows.Forms.Panel()
        Me.tcTax = New System.Windows.Forms.TabControl()
        Me.tpg1 = New System.Windows.Forms.TabPage()
        Me.pnlTaxBase = New System.Windows.Forms.Panel()
        Me.btnAddTaxBases = New System.Windows.Forms.Button()
        Me.cbTaxBasesDescr = New System.Windows.Forms.ComboBox()
        Me.cbTaxBases = New System.Windows.Forms.ComboBox()
        Me.txtTaxBasesDescr = New System.Windows.Forms.TextBox()
        Me.lblTaxBases = New System.Windows.Forms.Label()
        Me.txtTaxBases = New System.Windows.Forms.TextBox()
        Me.lblTaxBasesDescr = New System.Windows.Forms.Label()
        Me.txtTaxBasesName = New System.Windows.Forms.TextBox()
        Me.txtTaxBasesType = New System.Windows.Forms.TextBox()
        Me.lblTaxBasesType = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.tpg2 = New System.Windows.Forms.TabPage()
        Me.pnlTRD_TAX_REP_BG = New System.Windows.Forms.Panel()
        Me.txtTRD_TAX_REP_BG_ID = New System.Windows.Forms.TextBox()
        Me.lblTRD_TAX_REP_BG_SUM = New System.Windows.Forms.Label()
        Me.txtTRD_TAX_REP_BG_CONTR_SUM_VAT = New System.Windows.Forms.TextBox()
        Me.txtTRD_TAX_REP_BG_CONTR_SUM = New System.Windows.Forms.TextBox()
        Me.lblTRD_TAX_REP_BG_CONTR_SUM_VAT = New System.Windows.Forms.Label()
        Me.lblTRD_TAX_REP_BG_CONTR_SUM = New System.Windows.Forms.Label()
        Me.lblTRD_TAX_REP_BG_SUM_FOR_PAY = New System.Windows.Forms.Label()
        Me.txtTRD_TAX_REP_BG_YEAR_FROM = New System.Windows.Forms.TextBox()
        Me.txtTRD_TAX_REP_BG_KOEF = New System.Windows.Forms.TextBox()
        Me.txtTRD_TAX_REP_BG_YEAR_TO = New System.Windows.Forms.TextBox()
        Me.txtTRD_TAX_REP_BG_MOUTH_FROM = New System.Windows.Forms.TextBox()
        Me.txtTRD_TAX_REP_BG_MOUTH_TO = New System.Windows.Forms.TextBox()
        Me.lblTRD_TAX_REP_BG_YEAR_FROM = New System.Windows.Forms.Label()
        Me.lblTRD_TAX_REP_BG_KOEF = New System.Windows.Forms.Label()
        Me.lblTRD_TAX_REP_BG_YEAR_TO = New System.Windows.Forms.Label()
        Me.lblTRD_TAX_REP_BG_MOUTH_FROM = New System.Windows.Forms.Label()
        Me.lblTRD_TAX_REP_BG_MOUTH_TO = New System.Windows.Forms.Label()
        Me.lblTRD_TAX_REP_BG = New System.Windows.Forms.Label()
        Me.tpg3 = New System.Windows.Forms.TabPage()
        Me.pnlTRD = New System.Windows.Forms.Panel()
        Me.txtTRD_TAX_REP_BG_COMMENTS = New System.Windows.Forms.TextBox()
        Me.lblTRD_TAX_REP_BG_COMMENTS = New System.Windows.Forms.Label()
        Me.lblTRD_DAT = New System.Windows.Forms.Label()
        Me.txtTRD_TAX_REP_BG_END = New System.Windows.Forms.TextBox()
        Me.txtTRD_TAX_REP_BG_START = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.lblTRD_TAX_REP_BG_START = New System.Windows.Forms.Label()
        Me.txtTRD_TAX_REP_TYPE_ID = New System.Windows.Forms.TextBox()
        Me.txtTRD_TAX_REP_VAL = New System.Windows.Forms.TextBox()
        Me.txtTRD_TAX_REP_CD = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.lblTRD_TMR = New System.Windows.Forms.Label()
        Me.lblTRD_TAX_REP_VAL = New System.Windows.Forms.Label()
        Me.lblTRD_TAX_REP_CD = New System.Windows.Forms.Label()
        Me.lblTRD_TAX_REP_TYPE_ID = New System.Windows.Forms.Label()
        Me.lblTRD_ID = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.pnlTaxRepValue = New System.Windows.Forms.Panel()
        Me.txtTRD_TAX_REP_NRM_VAL2_VAL = New System.Windows.Forms.TextBox()
        Me.lblTRD_TAX_REP_NRM_VAL2_VAL = New System.Windows.Forms.Label()
        Me.txtTRD_TAX_REP_NRM_VAL1_VAL = New System.Windows.Forms.TextBox()
        Me.txtTRD_TAX_REP_NRM_ID_VAL = New System.Windows.Forms.TextBox()
        Me.txtTRD_TAX_REP_NRM_VAL3_VAL = New System.Windows.Forms.TextBox()
        Me.txtTRD_TAX_REP_NRM_VAL4_VAL = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.cbTRD_TAX_REP_NRM_VAL_UNITS_ID = New System.Windows.Forms.ComboBox()
        Me.txtTRD_TAX_REP_NRM_VAL_YRS_PER = New System.Windows.Forms.TextBox()
        Me.txtTRD_TAX_REP_NRM_VAL_MNTHS = New System.Windows.Forms.TextBox()
        Me.txtTRD_TAX_REP_NRM_VAL_DAYS = New System.Windows.Forms.TextBox()
        Me.txtTRD_TAX_REP_NRM_VAL_DEC_PLACE = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.lblTRD_TAX_REP_NRM_VAL_UNITS_ID = New System.Windows.Forms.Label()
        Me.lblTRD_TAX_REP_NRM_VAL_DEC_PLACE = New System.Windows.Forms.Label()
        Me.lblTRD_TAX_REP_NRM_VAL_DAYS = New System.Windows.Forms.Label()
        Me.lblTRD_TAX_REP_NRM_VAL_MNTHS = New System.Windows.Forms.Label()
        Me.lblTRD_TAX_REP_NRM_VAL_YRS_PER = New System.Windows.Forms.Label()
        Me.lblTRD_TAX_REP_NRM_VAL2 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtTAR_MSR_VAL_TMR = New System.Windows.Forms.TextBox()
        Me.lblTAR_MSR_VAL_TMR = New System.Windows.Forms.Label()
        Me.txtTAR_MSR_VAL_DAT = New System.Windows.Forms.TextBox()
        Me.txtTAR_MSR_ID = New System.Windows.Forms.TextBox()
        Me.txtTAR_MSR_VAL_INT = New System.Windows.Forms.TextBox()
        Me.txtTAR_MSR_VAL_FLT = New System.Windows.Forms.TextBox()
        Me.lblTAR_MSR_VAL_FLT = New System.Windows.Forms.Label()
        Me.txtTAR_MSR_ATR_CD = New System.Windows.Forms.TextBox()
        Me.cbTAR_MSR_VAL_OBJ = New System.Windows.Forms.ComboBox()
        Me.txtTAR_MSR_VAL_STR = New System.Windows.Forms.TextBox()
        Me.txtTAR_MSR_UNT_CD = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.lblTAR_MSR_VAL_STR = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblTAR_MSR_ATR_CD = New System.Windows.Forms.Label()
        Me.lblTAR_MSR_UNT_CD = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblTAR_MSR_VAL_DAT = New System.Windows.Forms.Label()
        Me.lblTAR_MSR_ID = New System.Windows.Forms.Label()
        Me.lblTAR_NM = New System.Windows.Forms.Label()
        Me.pnlTAX.SuspendLayout()
        Me.tcTax.SuspendLayout()
        Me.tpg1.SuspendLayout()
        Me.pnlTaxBase.SuspendLayout()
        Me.tpg2.SuspendLayout()
        Me.pnlTRD_TAX_REP_BG.SuspendLayout()
        Me.tpg3.SuspendLayout()
        Me.pnlTRD.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.pnlTaxRepValue.SuspendLayout()
        Me.SuspendLayout()
        '
        '_mainMenu
        '
        Me._mainMenu.MenuItems.Add(Me.mnuItem)
        Me._mainMenu.MenuItems.Add(Me.mnuItem2)
        '
        'mnuItem
        '
        Me.mnuItem.Text = "Изменить"
        '
        'mnuItem2
        '
        Me.mnuItem2.MenuItems.Add(Me.mnuFunction)
        Me.mnuItem2.Text = "Действия"
        '
        'mnuFunction
        '
        Me.mnuFunction.MenuItems.Add(Me.mnuFunction_Exit)
        Me.mnuFunction.Text = "Выход"
        '
        'mnuFunction_Exit
        '
        Me.mnuFunction_Exit.Text = "mnuFunction_Exit"
        '
        'pnlTAX
        '
        Me.pnlTAX.Controls.Add(Me.tcTax)
        Me.pnlTAX.Location = New System.Drawing.Point(0, 0)
        Me.pnlTAX.Name = "pnlTAX"
        Me.pnlTAX.Size = New System.Drawing.Size(240, 268)
        '
        'tcTax
        '
        Me.tcTax.Controls.Add(Me.tpg1)
        Me.tcTax.Controls.Add(Me.tpg2)
        Me.tcTax.Controls.Add(Me.tpg3)
        Me.tcTax.Controls.Add(Me.TabPage4)
        Me.tcTax.Dock = System.Windows.Forms.DockStyle.None
        Me.tcTax.Location = New System.Drawing.Point(0, 0)
        Me.tcTax.Name = "tcTax"
        Me.tcTax.SelectedIndex = 0
        Me.tcTax.Size = New System.Drawing.Size(240, 258)
        Me.tcTax.TabIndex = 2
        '
        'tpg1
        '
        Me.tpg1.Controls.Add(Me.pnlTaxBase)
        Me.tpg1.Location = New System.Drawing.Point(0, 0)
        Me.tpg1.Name = "tpg1"
        Me.tpg1.Size = New System.Drawing.Size(240, 235)
        Me.tpg1.Text = "Общая часть"
        '
        'pnlTaxBase
        '
        Me.pnlTaxBase.Controls.Add(Me.btnAddTaxBases)
        Me.pnlTaxBase.Controls.Add(Me.cbTaxBasesDescr)
        Me.pnlTaxBase.Controls.Add(Me.cbTaxBases)
        Me.pnlTaxBase.Controls.Add(Me.txtTaxBasesDescr)
        Me.pnlTaxBase.Controls.Add(Me.lblTaxBases)
        Me.pnlTaxBase.Controls.Add(Me.txtTaxBases)
        Me.pnlTaxBase.Controls.Add(Me.lblTaxBasesDescr)
        Me.pnlTaxBase.Controls.Add(Me.txtTaxBasesName)
        Me.pnlTaxBase.Controls.Add(Me.txtTaxBasesType)
        Me.pnlTaxBase.Controls.Add(Me.lblTaxBasesType)
        Me.pnlTaxBase.Controls.Add(Me.Label3)
        Me.pnlTaxBase.Controls.Add(Me.Label4)
        Me.pnlTaxBase.Controls.Add(Me.Label5)
        Me.pnlTaxBase.Controls.Add(Me.Label12)
        Me.pnlTaxBase.Controls.Add(Me.Label11)
        Me.pnlTaxBase.Controls.Add(Me.Label13)
        Me.pnlTaxBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlTaxBase.Name = "pnlTaxBase"
        Me.pnlTaxBase.Size = New System.Drawing.Size(240, 235)
        '
        'btnAddTaxBases
        '
        Me.btnAddTaxBases.Location = New System.Drawing.Point(225, 85)
        Me.btnAddTaxBases.Name = "btnAddTaxBases"
        Me.btnAddTaxBases.Size = New System.Drawing.Size(14, 20)
        Me.btnAddTaxBases.TabIndex = 1013
        Me.btnAddTaxBases.Text = "+"
        Me.btnAddTaxBases.Visible = False
        '
        'cbTaxBasesDescr
        '
        Me.cbTaxBasesDescr.Location = New System.Drawing.Point(105, 104)
        Me.cbTaxBasesDescr.Name = "cbTaxBasesDescr"
        Me.cbTaxBasesDescr.Size = New System.Drawing.Size(119, 22)
        Me.cbTaxBasesDescr.TabIndex = 3
        '
        'cbTaxBases
        '
        Me.cbTaxBases.Location = New System.Drawing.Point(105, 85)
        Me.cbTaxBases.Name = "cbTaxBases"
        Me.cbTaxBases.Size = New System.Drawing.Size(119, 22)
        Me.cbTaxBases.TabIndex = 2
        '
        'txtTaxBasesDescr
        '
        Me.txtTaxBasesDescr.Location = New System.Drawing.Point(105, 104)
        Me.txtTaxBasesDescr.MaxLength = 100
        Me.txtTaxBasesDescr.Name = "txtTaxBasesDescr"
        Me.txtTaxBasesDescr.Size = New System.Drawing.Size(119, 21)
        Me.txtTaxBasesDescr.TabIndex = 1012
        Me.txtTaxBasesDescr.Visible = False
        '
        'lblTaxBases
        '
        Me.lblTaxBases.Location = New System.Drawing.Point(3, 106)
        Me.lblTaxBases.Name = "lblTaxBases"
        Me.lblTaxBases.Size = New System.Drawing.Size(97, 20)
        Me.lblTaxBases.Text = "Основание"
        '
        'txtTaxBases
        '
        Me.txtTaxBases.Location = New System.Drawing.Point(105, 85)
        Me.txtTaxBases.MaxLength = 100
        Me.txtTaxBases.Name = "txtTaxBases"
        Me.txtTaxBases.Size = New System.Drawing.Size(119, 21)
        Me.txtTaxBases.TabIndex = 1011
        Me.txtTaxBases.Visible = False
        '
        'lblTaxBasesDescr
        '
        Me.lblTaxBasesDescr.Location = New System.Drawing.Point(3, 86)
        Me.lblTaxBasesDescr.Name = "lblTaxBasesDescr"
        Me.lblTaxBasesDescr.Size = New System.Drawing.Size(97, 20)
        Me.lblTaxBasesDescr.Text = "Код"
        '
        'txtTaxBasesName
        '
        Me.txtTaxBasesName.Location = New System.Drawing.Point(105, 131)
        Me.txtTaxBasesName.MaxLength = 100
        Me.txtTaxBasesName.Name = "txtTaxBasesName"
        Me.txtTaxBasesName.Size = New System.Drawing.Size(119, 21)
        Me.txtTaxBasesName.TabIndex = 4
        '
        'txtTaxBasesType
        '
        Me.txtTaxBasesType.Location = New System.Drawing.Point(105, 65)
        Me.txtTaxBasesType.MaxLength = 100
        Me.txtTaxBasesType.Name = "txtTaxBasesType"
        Me.txtTaxBasesType.Size = New System.Drawing.Size(119, 21)
        Me.txtTaxBasesType.TabIndex = 1
        '
        'lblTaxBasesType
        '
        Me.lblTaxBasesType.Location = New System.Drawing.Point(105, 26)
        Me.lblTaxBasesType.Name = "lblTaxBasesType"
        Me.lblTaxBasesType.Size = New System.Drawing.Size(119, 13)
        Me.lblTaxBasesType.Text = "Основание"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(3, 135)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(97, 20)
        Me.Label3.Text = "Комментарий"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(3, 66)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(97, 20)
        Me.Label4.Text = "Тип"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(3, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(97, 20)
        Me.Label5.Text = "Код"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(3, 26)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(97, 20)
        Me.Label12.Text = "Основания"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label11.Location = New System.Drawing.Point(3, 6)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(201, 20)
        Me.Label11.Text = "Основания"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(105, 46)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(119, 16)
        Me.Label13.Text = "Основания"
        '
        'tpg2
        '
        Me.tpg2.Controls.Add(Me.pnlTRD_TAX_REP_BG)
        Me.tpg2.Location = New System.Drawing.Point(0, 0)
        Me.tpg2.Name = "tpg2"
        Me.tpg2.Size = New System.Drawing.Size(240, 235)
        Me.tpg2.Text = "TaxRepDocument"
        '
        'pnlTRD_TAX_REP_BG
        '
        Me.pnlTRD_TAX_REP_BG.Controls.Add(Me.txtTRD_TAX_REP_BG_ID)
        Me.pnlTRD_TAX_REP_BG.Controls.Add(Me.lblTRD_TAX_REP_BG_SUM)
        Me.pnlTRD_TAX_REP_BG.Controls.Add(Me.txtTRD_TAX_REP_BG_CONTR_SUM_VAT)
        Me.pnlTRD_TAX_REP_BG.Controls.Add(Me.txtTRD_TAX_REP_BG_CONTR_SUM)
        Me.pnlTRD_TAX_REP_BG.Controls.Add(Me.lblTRD_TAX_REP_BG_CONTR_SUM_VAT)
        Me.pnlTRD_TAX_REP_BG.Controls.Add(Me.lblTRD_TAX_REP_BG_CONTR_SUM)
        Me.pnlTRD_TAX_REP_BG.Controls.Add(Me.lblTRD_TAX_REP_BG_SUM_FOR_PAY)
        Me.pnlTRD_TAX_REP_BG.Controls.Add(Me.txtTRD_TAX_REP_BG_YEAR_FROM)
        Me.pnlTRD_TAX_REP_BG.Controls.Add(Me.txtTRD_TAX_REP_BG_KOEF)
        Me.pnlTRD_TAX_REP_BG.Controls.Add(Me.txtTRD_TAX_REP_BG_YEAR_TO)
        Me.pnlTRD_TAX_REP_BG.Controls.Add(Me.txtTRD_TAX_REP_BG_MOUTH_FROM)
        Me.pnlTRD_TAX_REP_BG.Controls.Add(Me.txtTRD_TAX_REP_BG_MOUTH_TO)
        Me.pnlTRD_TAX_REP_BG.Controls.Add(Me.lblTRD_TAX_REP_BG_YEAR_FROM)
        Me.pnlTRD_TAX_REP_BG.Controls.Add(Me.lblTRD_TAX_REP_BG_KOEF)
        Me.pnlTRD_TAX_REP_BG.Controls.Add(Me.lblTRD_TAX_REP_BG_YEAR_TO)
        Me.pnlTRD_TAX_REP_BG.Controls.Add(Me.lblTRD_TAX_REP_BG_MOUTH_FROM)
        Me.pnlTRD_TAX_REP_BG.Controls.Add(Me.lblTRD_TAX_REP_BG_MOUTH_TO)
        Me.pnlTRD_TAX_REP_BG.Controls.Add(Me.lblTRD_TAX_REP_BG)
        Me.pnlTRD_TAX_REP_BG.Location = New System.Drawing.Point(0, 0)
        Me.pnlTRD_TAX_REP_BG.Name = "pnlTRD_TAX_REP_BG"
        Me.pnlTRD_TAX_REP_BG.Size = New System.Drawing.Size(240, 235)
        '
        'txtTRD_TAX_REP_BG_ID
        '
        Me.txtTRD_TAX_REP_BG_ID.Location = New System.Drawing.Point(106, 43)
        Me.txtTRD_TAX_REP_BG_ID.MaxLength = 100
        Me.txtTRD_TAX_REP_BG_ID.Name = "txtTRD_TAX_REP_BG_ID"
        Me.txtTRD_TAX_REP_BG_ID.Size = New System.Drawing.Size(118, 21)
        Me.txtTRD_TAX_REP_BG_ID.TabIndex = 6
        '
        'lblTRD_TAX_REP_BG_SUM
        '
        Me.lblTRD_TAX_REP_BG_SUM.Location = New System.Drawing.Point(4, 44)
        Me.lblTRD_TAX_REP_BG_SUM.Name = "lblTRD_TAX_REP_BG_SUM"
        Me.lblTRD_TAX_REP_BG_SUM.Size = New System.Drawing.Size(100, 20)
        Me.lblTRD_TAX_REP_BG_SUM.Text = "СУММА"
        '
        'txtTRD_TAX_REP_BG_CONTR_SUM_VAT
        '
        Me.txtTRD_TAX_REP_BG_CONTR_SUM_VAT.Location = New System.Drawing.Point(106, 202)
        Me.txtTRD_TAX_REP_BG_CONTR_SUM_VAT.MaxLength = 100
        Me.txtTRD_TAX_REP_BG_CONTR_SUM_VAT.Name = "txtTRD_TAX_REP_BG_CONTR_SUM_VAT"
        Me.txtTRD_TAX_REP_BG_CONTR_SUM_VAT.Size = New System.Drawing.Size(118, 21)
        Me.txtTRD_TAX_REP_BG_CONTR_SUM_VAT.TabIndex = 12
        '
        'txtTRD_TAX_REP_BG_CONTR_SUM
        '
        Me.txtTRD_TAX_REP_BG_CONTR_SUM.Location = New System.Drawing.Point(106, 182)
        Me.txtTRD_TAX_REP_BG_CONTR_SUM.MaxLength = 100
        Me.txtTRD_TAX_REP_BG_CONTR_SUM.Name = "txtTRD_TAX_REP_BG_CONTR_SUM"
        Me.txtTRD_TAX_REP_BG_CONTR_SUM.Size = New System.Drawing.Size(118, 21)
        Me.txtTRD_TAX_REP_BG_CONTR_SUM.TabIndex = 11
        '
        'lblTRD_TAX_REP_BG_CONTR_SUM_VAT
        '
        Me.lblTRD_TAX_REP_BG_CONTR_SUM_VAT.Location = New System.Drawing.Point(4, 203)
        Me.lblTRD_TAX_REP_BG_CONTR_SUM_VAT.Name = "lblTRD_TAX_REP_BG_CONTR_SUM_VAT"
        Me.lblTRD_TAX_REP_BG_CONTR_SUM_VAT.Size = New System.Drawing.Size(97, 20)
        Me.lblTRD_TAX_REP_BG_CONTR_SUM_VAT.Text = "СУММА НДС"
        '
        'lblTRD_TAX_REP_BG_CONTR_SUM
        '
        Me.lblTRD_TAX_REP_BG_CONTR_SUM.Location = New System.Drawing.Point(4, 183)
        Me.lblTRD_TAX_REP_BG_CONTR_SUM.Name = "lblTRD_TAX_REP_BG_CONTR_SUM"
        Me.lblTRD_TAX_REP_BG_CONTR_SUM.Size = New System.Drawing.Size(97, 20)
        Me.lblTRD_TAX_REP_BG_CONTR_SUM.Text = "СУММА ВЗНОСА"
        '
        'lblTRD_TAX_REP_BG_SUM_FOR_PAY
        '
        Me.lblTRD_TAX_REP_BG_SUM_FOR_PAY.Location = New System.Drawing.Point(4, 165)
        Me.lblTRD_TAX_REP_BG_SUM_FOR_PAY.Name = "lblTRD_TAX_REP_BG_SUM_FOR_PAY"
        Me.lblTRD_TAX_REP_BG_SUM_FOR_PAY.Size = New System.Drawing.Size(170, 20)
        Me.lblTRD_TAX_REP_BG_SUM_FOR_PAY.Text = "СУММА К ОПЛ."
        '
        'txtTRD_TAX_REP_BG_YEAR_FROM
        '
        Me.txtTRD_TAX_REP_BG_YEAR_FROM.Location = New System.Drawing.Point(106, 133)
        Me.txtTRD_TAX_REP_BG_YEAR_FROM.MaxLength = 100
        Me.txtTRD_TAX_REP_BG_YEAR_FROM.Name = "txtTRD_TAX_REP_BG_YEAR_FROM"
        Me.txtTRD_TAX_REP_BG_YEAR_FROM.Size = New System.Drawing.Size(118, 21)
        Me.txtTRD_TAX_REP_BG_YEAR_FROM.TabIndex = 10
        '
        'txtTRD_TAX_REP_BG_KOEF
        '
        Me.txtTRD_TAX_REP_BG_KOEF.Location = New System.Drawing.Point(106, 113)
        Me.txtTRD_TAX_REP_BG_KOEF.MaxLength = 100
        Me.txtTRD_TAX_REP_BG_KOEF.Name = "txtTRD_TAX_REP_BG_KOEF"
        Me.txtTRD_TAX_REP_BG_KOEF.Size = New System.Drawing.Size(118, 21)
        Me.txtTRD_TAX_REP_BG_KOEF.TabIndex = 9
        '
        'txtTRD_TAX_REP_BG_YEAR_TO
        '
        Me.txtTRD_TAX_REP_BG_YEAR_TO.Location = New System.Drawing.Point(106, 83)
        Me.txtTRD_TAX_REP_BG_YEAR_TO.MaxLength = 100
        Me.txtTRD_TAX_REP_BG_YEAR_TO.Name = "txtTRD_TAX_REP_BG_YEAR_TO"
        Me.txtTRD_TAX_REP_BG_YEAR_TO.Size = New System.Drawing.Size(118, 21)
        Me.txtTRD_TAX_REP_BG_YEAR_TO.TabIndex = 8
        '
        'txtTRD_TAX_REP_BG_MOUTH_FROM
        '
        Me.txtTRD_TAX_REP_BG_MOUTH_FROM.Location = New System.Drawing.Point(106, 63)
        Me.txtTRD_TAX_REP_BG_MOUTH_FROM.MaxLength = 100
        Me.txtTRD_TAX_REP_BG_MOUTH_FROM.Name = "txtTRD_TAX_REP_BG_MOUTH_FROM"
        Me.txtTRD_TAX_REP_BG_MOUTH_FROM.Size = New System.Drawing.Size(118, 21)
        Me.txtTRD_TAX_REP_BG_MOUTH_FROM.TabIndex = 7
        '
        'txtTRD_TAX_REP_BG_MOUTH_TO
        '
        Me.txtTRD_TAX_REP_BG_MOUTH_TO.Location = New System.Drawing.Point(106, 23)
        Me.txtTRD_TAX_REP_BG_MOUTH_TO.MaxLength = 100
        Me.txtTRD_TAX_REP_BG_MOUTH_TO.Name = "txtTRD_TAX_REP_BG_MOUTH_TO"
        Me.txtTRD_TAX_REP_BG_MOUTH_TO.Size = New System.Drawing.Size(118, 21)
        Me.txtTRD_TAX_REP_BG_MOUTH_TO.TabIndex = 5
        '
        'lblTRD_TAX_REP_BG_YEAR_FROM
        '
        Me.lblTRD_TAX_REP_BG_YEAR_FROM.Location = New System.Drawing.Point(4, 134)
        Me.lblTRD_TAX_REP_BG_YEAR_FROM.Name = "lblTRD_TAX_REP_BG_YEAR_FROM"
        Me.lblTRD_TAX_REP_BG_YEAR_FROM.Size = New System.Drawing.Size(97, 20)
        Me.lblTRD_TAX_REP_BG_YEAR_FROM.Text = "НАЧ. ГОД"
        '
        'lblTRD_TAX_REP_BG_KOEF
        '
        Me.lblTRD_TAX_REP_BG_KOEF.Location = New System.Drawing.Point(4, 114)
        Me.lblTRD_TAX_REP_BG_KOEF.Name = "lblTRD_TAX_REP_BG_KOEF"
        Me.lblTRD_TAX_REP_BG_KOEF.Size = New System.Drawing.Size(97, 20)
        Me.lblTRD_TAX_REP_BG_KOEF.Text = "КОЭФФИЦИЕНТ"
        '
        'lblTRD_TAX_REP_BG_YEAR_TO
        '
        Me.lblTRD_TAX_REP_BG_YEAR_TO.Location = New System.Drawing.Point(4, 84)
        Me.lblTRD_TAX_REP_BG_YEAR_TO.Name = "lblTRD_TAX_REP_BG_YEAR_TO"
        Me.lblTRD_TAX_REP_BG_YEAR_TO.Size = New System.Drawing.Size(97, 20)
        Me.lblTRD_TAX_REP_BG_YEAR_TO.Text = "КОН. ГОД"
        '
        'lblTRD_TAX_REP_BG_MOUTH_FROM
        '
        Me.lblTRD_TAX_REP_BG_MOUTH_FROM.Location = New System.Drawing.Point(4, 64)
        Me.lblTRD_TAX_REP_BG_MOUTH_FROM.Name = "lblTRD_TAX_REP_BG_MOUTH_FROM"
        Me.lblTRD_TAX_REP_BG_MOUTH_FROM.Size = New System.Drawing.Size(97, 20)
        Me.lblTRD_TAX_REP_BG_MOUTH_FROM.Text = "НАЧ. МЕСЯЦ"
        '
        'lblTRD_TAX_REP_BG_MOUTH_TO
        '
        Me.lblTRD_TAX_REP_BG_MOUTH_TO.Location = New System.Drawing.Point(4, 24)
        Me.lblTRD_TAX_REP_BG_MOUTH_TO.Name = "lblTRD_TAX_REP_BG_MOUTH_TO"
        Me.lblTRD_TAX_REP_BG_MOUTH_TO.Size = New System.Drawing.Size(97, 20)
        Me.lblTRD_TAX_REP_BG_MOUTH_TO.Text = "КОН МЕСЯЦ"
        '
        'lblTRD_TAX_REP_BG
        '
        Me.lblTRD_TAX_REP_BG.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblTRD_TAX_REP_BG.Location = New System.Drawing.Point(4, 4)
        Me.lblTRD_TAX_REP_BG.Name = "lblTRD_TAX_REP_BG"
        Me.lblTRD_TAX_REP_BG.Size = New System.Drawing.Size(218, 20)
        Me.lblTRD_TAX_REP_BG.Text = "TAX_REP_BG"
        '
        'tpg3
        '
        Me.tpg3.Controls.Add(Me.pnlTRD)
        Me.tpg3.Location = New System.Drawing.Point(0, 0)
        Me.tpg3.Name = "tpg3"
        Me.tpg3.Size = New System.Drawing.Size(240, 235)
        Me.tpg3.Text = "TaxRep"
        '
        'pnlTRD
        '
        Me.pnlTRD.Controls.Add(Me.txtTRD_TAX_REP_BG_COMMENTS)
        Me.pnlTRD.Controls.Add(Me.lblTRD_TAX_REP_BG_COMMENTS)
        Me.pnlTRD.Controls.Add(Me.lblTRD_DAT)
        Me.pnlTRD.Controls.Add(Me.txtTRD_TAX_REP_BG_END)
        Me.pnlTRD.Controls.Add(Me.txtTRD_TAX_REP_BG_START)
        Me.pnlTRD.Controls.Add(Me.TextBox1)
        Me.pnlTRD.Controls.Add(Me.lblTRD_TAX_REP_BG_START)
        Me.pnlTRD.Controls.Add(Me.txtTRD_TAX_REP_TYPE_ID)
        Me.pnlTRD.Controls.Add(Me.txtTRD_TAX_REP_VAL)
        Me.pnlTRD.Controls.Add(Me.txtTRD_TAX_REP_CD)
        Me.pnlTRD.Controls.Add(Me.TextBox2)
        Me.pnlTRD.Controls.Add(Me.lblTRD_TMR)
        Me.pnlTRD.Controls.Add(Me.lblTRD_TAX_REP_VAL)
        Me.pnlTRD.Controls.Add(Me.lblTRD_TAX_REP_CD)
        Me.pnlTRD.Controls.Add(Me.lblTRD_TAX_REP_TYPE_ID)
        Me.pnlTRD.Controls.Add(Me.lblTRD_ID)
        Me.pnlTRD.Location = New System.Drawing.Point(0, 0)
        Me.pnlTRD.Name = "pnlTRD"
        Me.pnlTRD.Size = New System.Drawing.Size(240, 235)
        '
        'txtTRD_TAX_REP_BG_COMMENTS
        '
        Me.txtTRD_TAX_REP_BG_COMMENTS.Location = New System.Drawing.Point(106, 83)
        Me.txtTRD_TAX_REP_BG_COMMENTS.MaxLength = 100
        Me.txtTRD_TAX_REP_BG_COMMENTS.Name = "txtTRD_TAX_REP_BG_COMMENTS"
        Me.txtTRD_TAX_REP_BG_COMMENTS.Size = New System.Drawing.Size(118, 21)
        Me.txtTRD_TAX_REP_BG_COMMENTS.TabIndex = 17
        '
        'lblTRD_TAX_REP_BG_COMMENTS
        '
        Me.lblTRD_TAX_REP_BG_COMMENTS.Location = New System.Drawing.Point(107, 24)
        Me.lblTRD_TAX_REP_BG_COMMENTS.Name = "lblTRD_TAX_REP_BG_COMMENTS"
        Me.lblTRD_TAX_REP_BG_COMMENTS.Size = New System.Drawing.Size(126, 16)
        Me.lblTRD_TAX_REP_BG_COMMENTS.Text = "TAX_REP_BG_COMMENTS"
        '
        'lblTRD_DAT
        '
        Me.lblTRD_DAT.Location = New System.Drawing.Point(3, 24)
        Me.lblTRD_DAT.Name = "lblTRD_DAT"
        Me.lblTRD_DAT.Size = New System.Drawing.Size(97, 20)
        Me.lblTRD_DAT.Text = "TRD_DAT"
        '
        'txtTRD_TAX_REP_BG_END
        '
        Me.txtTRD_TAX_REP_BG_END.Location = New System.Drawing.Point(106, 63)
        Me.txtTRD_TAX_REP_BG_END.MaxLength = 10
        Me.txtTRD_TAX_REP_BG_END.Name = "txtTRD_TAX_REP_BG_END"
        Me.txtTRD_TAX_REP_BG_END.Size = New System.Drawing.Size(33, 21)
        Me.txtTRD_TAX_REP_BG_END.TabIndex = 14
        '
        'txtTRD_TAX_REP_BG_START
        '
        Me.txtTRD_TAX_REP_BG_START.Location = New System.Drawing.Point(184, 63)
        Me.txtTRD_TAX_REP_BG_START.MaxLength = 10
        Me.txtTRD_TAX_REP_BG_START.Name = "txtTRD_TAX_REP_BG_START"
        Me.txtTRD_TAX_REP_BG_START.Size = New System.Drawing.Size(33, 21)
        Me.txtTRD_TAX_REP_BG_START.TabIndex = 16
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(145, 63)
        Me.TextBox1.MaxLength = 10
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(33, 21)
        Me.TextBox1.TabIndex = 15
        '
        'lblTRD_TAX_REP_BG_START
        '
        Me.lblTRD_TAX_REP_BG_START.Location = New System.Drawing.Point(4, 64)
        Me.lblTRD_TAX_REP_BG_START.Name = "lblTRD_TAX_REP_BG_START"
        Me.lblTRD_TAX_REP_BG_START.Size = New System.Drawing.Size(97, 20)
        Me.lblTRD_TAX_REP_BG_START.Text = "НАЧАЛО"
        '
        'txtTRD_TAX_REP_TYPE_ID
        '
        Me.txtTRD_TAX_REP_TYPE_ID.Location = New System.Drawing.Point(106, 143)
        Me.txtTRD_TAX_REP_TYPE_ID.MaxLength = 100
        Me.txtTRD_TAX_REP_TYPE_ID.Name = "txtTRD_TAX_REP_TYPE_ID"
        Me.txtTRD_TAX_REP_TYPE_ID.Size = New System.Drawing.Size(118, 21)
        Me.txtTRD_TAX_REP_TYPE_ID.TabIndex = 20
        '
        'txtTRD_TAX_REP_VAL
        '
        Me.txtTRD_TAX_REP_VAL.Location = New System.Drawing.Point(106, 123)
        Me.txtTRD_TAX_REP_VAL.MaxLength = 100
        Me.txtTRD_TAX_REP_VAL.Name = "txtTRD_TAX_REP_VAL"
        Me.txtTRD_TAX_REP_VAL.Size = New System.Drawing.Size(118, 21)
        Me.txtTRD_TAX_REP_VAL.TabIndex = 19
        '
        'txtTRD_TAX_REP_CD
        '
        Me.txtTRD_TAX_REP_CD.Location = New System.Drawing.Point(106, 103)
        Me.txtTRD_TAX_REP_CD.MaxLength = 6
        Me.txtTRD_TAX_REP_CD.Name = "txtTRD_TAX_REP_CD"
        Me.txtTRD_TAX_REP_CD.Size = New System.Drawing.Size(118, 21)
        Me.txtTRD_TAX_REP_CD.TabIndex = 18
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(106, 43)
        Me.TextBox2.MaxLength = 100
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(118, 21)
        Me.TextBox2.TabIndex = 13
        '
        'lblTRD_TMR
        '
        Me.lblTRD_TMR.Location = New System.Drawing.Point(3, 144)
        Me.lblTRD_TMR.Name = "lblTRD_TMR"
        Me.lblTRD_TMR.Size = New System.Drawing.Size(97, 20)
        Me.lblTRD_TMR.Text = "TRD_TMR"
        '
        'lblTRD_TAX_REP_VAL
        '
        Me.lblTRD_TAX_REP_VAL.Location = New System.Drawing.Point(4, 124)
        Me.lblTRD_TAX_REP_VAL.Name = "lblTRD_TAX_REP_VAL"
        Me.lblTRD_TAX_REP_VAL.Size = New System.Drawing.Size(97, 20)
        Me.lblTRD_TAX_REP_VAL.Text = "TAX_REP_VAL"
        '
        'lblTRD_TAX_REP_CD
        '
        Me.lblTRD_TAX_REP_CD.Location = New System.Drawing.Point(4, 104)
        Me.lblTRD_TAX_REP_CD.Name = "lblTRD_TAX_REP_CD"
        Me.lblTRD_TAX_REP_CD.Size = New System.Drawing.Size(97, 20)
        Me.lblTRD_TAX_REP_CD.Text = "TAX_REP_CD"
        '
        'lblTRD_TAX_REP_TYPE_ID
        '
        Me.lblTRD_TAX_REP_TYPE_ID.Location = New System.Drawing.Point(4, 44)
        Me.lblTRD_TAX_REP_TYPE_ID.Name = "lblTRD_TAX_REP_TYPE_ID"
        Me.lblTRD_TAX_REP_TYPE_ID.Size = New System.Drawing.Size(97, 20)
        Me.lblTRD_TAX_REP_TYPE_ID.Text = "TAX_REP_TYPE_ID"
        '
        'lblTRD_ID
        '
        Me.lblTRD_ID.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblTRD_ID.Location = New System.Drawing.Point(4, 4)
        Me.lblTRD_ID.Name = "lblTRD_ID"
        Me.lblTRD_ID.Size = New System.Drawing.Size(218, 20)
        Me.lblTRD_ID.Text = "TaxRepDocument"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.pnlTaxRepValue)
        Me.TabPage4.Location = New System.Drawing.Point(0, 0)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(240, 235)
        Me.TabPage4.Text = "Атрибут"
        '
        'pnlTaxRepValue
        '
        Me.pnlTaxRepValue.Controls.Add(Me.txtTRD_TAX_REP_NRM_VAL2_VAL)
        Me.pnlTaxRepValue.Controls.Add(Me.lblTRD_TAX_REP_NRM_VAL2_VAL)
        Me.pnlTaxRepValue.Controls.Add(Me.txtTRD_TAX_REP_NRM_VAL1_VAL)
        Me.pnlTaxRepValue.Controls.Add(Me.txtTRD_TAX_REP_NRM_ID_VAL)
        Me.pnlTaxRepValue.Controls.Add(Me.txtTRD_TAX_REP_NRM_VAL3_VAL)
        Me.pnlTaxRepValue.Controls.Add(Me.txtTRD_TAX_REP_NRM_VAL4_VAL)
        Me.pnlTaxRepValue.Controls.Add(Me.Label1)
        Me.pnlTaxRepValue.Controls.Add(Me.TextBox3)
        Me.pnlTaxRepValue.Controls.Add(Me.cbTRD_TAX_REP_NRM_VAL_UNITS_ID)
        Me.pnlTaxRepValue.Controls.Add(Me.txtTRD_TAX_REP_NRM_VAL_YRS_PER)
        Me.pnlTaxRepValue.Controls.Add(Me.txtTRD_TAX_REP_NRM_VAL_MNTHS)
        Me.pnlTaxRepValue.Controls.Add(Me.txtTRD_TAX_REP_NRM_VAL_DAYS)
        Me.pnlTaxRepValue.Controls.Add(Me.txtTRD_TAX_REP_NRM_VAL_DEC_PLACE)
        Me.pnlTaxRepValue.Controls.Add(Me.TextBox4)
        Me.pnlTaxRepValue.Controls.Add(Me.lblTRD_TAX_REP_NRM_VAL_UNITS_ID)
        Me.pnlTaxRepValue.Controls.Add(Me.lblTRD_TAX_REP_NRM_VAL_DEC_PLACE)
        Me.pnlTaxRepValue.Controls.Add(Me.lblTRD_TAX_REP_NRM_VAL_DAYS)
        Me.pnlTaxRepValue.Controls.Add(Me.lblTRD_TAX_REP_NRM_VAL_MNTHS)
        Me.pnlTaxRepValue.Controls.Add(Me.lblTRD_TAX_REP_NRM_VAL_YRS_PER)
        Me.pnlTaxRepValue.Controls.Add(Me.lblTRD_TAX_REP_NRM_VAL2)
        Me.pnlTaxRepValue.Controls.Add(Me.Label2)
        Me.pnlTaxRepValue.Controls.Add(Me.Label8)
        Me.pnlTaxRepValue.Location = New System.Drawing.Point(-1, 0)
        Me.pnlTaxRepValue.Name = "pnlTaxRepValue"
        Me.pnlTaxRepValue.Size = New System.Drawing.Size(240, 235)
        '
        'txtTRD_TAX_REP_NRM_VAL2_VAL
        '
        Me.txtTRD_TAX_REP_NRM_VAL2_VAL.Location = New System.Drawing.Point(106, 143)
        Me.txtTRD_TAX_REP_NRM_VAL2_VAL.MaxLength = 4
        Me.txtTRD_TAX_REP_NRM_VAL2_VAL.Name = "txtTRD_TAX_REP_NRM_VAL2_VAL"
        Me.txtTRD_TAX_REP_NRM_VAL2_VAL.Size = New System.Drawing.Size(42, 21)
        Me.txtTRD_TAX_REP_NRM_VAL2_VAL.TabIndex = 29
        '
        'lblTRD_TAX_REP_NRM_VAL2_VAL
        '
        Me.lblTRD_TAX_REP_NRM_VAL2_VAL.Location = New System.Drawing.Point(4, 144)
        Me.lblTRD_TAX_REP_NRM_VAL2_VAL.Name = "lblTRD_TAX_REP_NRM_VAL2_VAL"
        Me.lblTRD_TAX_REP_NRM_VAL2_VAL.Size = New System.Drawing.Size(97, 20)
        Me.lblTRD_TAX_REP_NRM_VAL2_VAL.Text = "NRM_VAL2"
        '
        'txtTRD_TAX_REP_NRM_VAL1_VAL
        '
        Me.txtTRD_TAX_REP_NRM_VAL1_VAL.Location = New System.Drawing.Point(106, 63)
        Me.txtTRD_TAX_REP_NRM_VAL1_VAL.MaxLength = 10
        Me.txtTRD_TAX_REP_NRM_VAL1_VAL.Name = "txtTRD_TAX_REP_NRM_VAL1_VAL"
        Me.txtTRD_TAX_REP_NRM_VAL1_VAL.Size = New System.Drawing.Size(33, 21)
        Me.txtTRD_TAX_REP_NRM_VAL1_VAL.TabIndex = 23
        '
        'txtTRD_TAX_REP_NRM_ID_VAL
        '
        Me.txtTRD_TAX_REP_NRM_ID_VAL.Location = New System.Drawing.Point(106, 83)
        Me.txtTRD_TAX_REP_NRM_ID_VAL.MaxLength = 100
        Me.txtTRD_TAX_REP_NRM_ID_VAL.Name = "txtTRD_TAX_REP_NRM_ID_VAL"
        Me.txtTRD_TAX_REP_NRM_ID_VAL.Size = New System.Drawing.Size(118, 21)
        Me.txtTRD_TAX_REP_NRM_ID_VAL.TabIndex = 26
        '
        'txtTRD_TAX_REP_NRM_VAL3_VAL
        '
        Me.txtTRD_TAX_REP_NRM_VAL3_VAL.Location = New System.Drawing.Point(184, 63)
        Me.txtTRD_TAX_REP_NRM_VAL3_VAL.MaxLength = 10
        Me.txtTRD_TAX_REP_NRM_VAL3_VAL.Name = "txtTRD_TAX_REP_NRM_VAL3_VAL"
        Me.txtTRD_TAX_REP_NRM_VAL3_VAL.Size = New System.Drawing.Size(33, 21)
        Me.txtTRD_TAX_REP_NRM_VAL3_VAL.TabIndex = 25
        '
        'txtTRD_TAX_REP_NRM_VAL4_VAL
        '
        Me.txtTRD_TAX_REP_NRM_VAL4_VAL.Location = New System.Drawing.Point(145, 63)
        Me.txtTRD_TAX_REP_NRM_VAL4_VAL.MaxLength = 10
        Me.txtTRD_TAX_REP_NRM_VAL4_VAL.Name = "txtTRD_TAX_REP_NRM_VAL4_VAL"
        Me.txtTRD_TAX_REP_NRM_VAL4_VAL.Size = New System.Drawing.Size(33, 21)
        Me.txtTRD_TAX_REP_NRM_VAL4_VAL.TabIndex = 24
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(4, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 20)
        Me.Label1.Text = "Label1"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(109, 212)
        Me.TextBox3.MaxLength = 100
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(115, 21)
        Me.TextBox3.TabIndex = 1001
        Me.TextBox3.Visible = False
        '
        'cbTRD_TAX_REP_NRM_VAL_UNITS_ID
        '
        Me.cbTRD_TAX_REP_NRM_VAL_UNITS_ID.Location = New System.Drawing.Point(109, 211)
        Me.cbTRD_TAX_REP_NRM_VAL_UNITS_ID.Name = "cbTRD_TAX_REP_NRM_VAL_UNITS_ID"
        Me.cbTRD_TAX_REP_NRM_VAL_UNITS_ID.Size = New System.Drawing.Size(115, 22)
        Me.cbTRD_TAX_REP_NRM_VAL_UNITS_ID.TabIndex = 31
        '
        'txtTRD_TAX_REP_NRM_VAL_YRS_PER
        '
        Me.txtTRD_TAX_REP_NRM_VAL_YRS_PER.Location = New System.Drawing.Point(106, 163)
        Me.txtTRD_TAX_REP_NRM_VAL_YRS_PER.MaxLength = 100
        Me.txtTRD_TAX_REP_NRM_VAL_YRS_PER.Name = "txtTRD_TAX_REP_NRM_VAL_YRS_PER"
        Me.txtTRD_TAX_REP_NRM_VAL_YRS_PER.Size = New System.Drawing.Size(118, 21)
        Me.txtTRD_TAX_REP_NRM_VAL_YRS_PER.TabIndex = 30
        '
        'txtTRD_TAX_REP_NRM_VAL_MNTHS
        '
        Me.txtTRD_TAX_REP_NRM_VAL_MNTHS.Location = New System.Drawing.Point(106, 123)
        Me.txtTRD_TAX_REP_NRM_VAL_MNTHS.MaxLength = 100
        Me.txtTRD_TAX_REP_NRM_VAL_MNTHS.Name = "txtTRD_TAX_REP_NRM_VAL_MNTHS"
        Me.txtTRD_TAX_REP_NRM_VAL_MNTHS.Size = New System.Drawing.Size(118, 21)
        Me.txtTRD_TAX_REP_NRM_VAL_MNTHS.TabIndex = 28
        '
        'txtTRD_TAX_REP_NRM_VAL_DAYS
        '
        Me.txtTRD_TAX_REP_NRM_VAL_DAYS.Location = New System.Drawing.Point(106, 103)
        Me.txtTRD_TAX_REP_NRM_VAL_DAYS.MaxLength = 100
        Me.txtTRD_TAX_REP_NRM_VAL_DAYS.Name = "txtTRD_TAX_REP_NRM_VAL_DAYS"
        Me.txtTRD_TAX_REP_NRM_VAL_DAYS.Size = New System.Drawing.Size(118, 21)
        Me.txtTRD_TAX_REP_NRM_VAL_DAYS.TabIndex = 27
        '
        'txtTRD_TAX_REP_NRM_VAL_DEC_PLACE
        '
        Me.txtTRD_TAX_REP_NRM_VAL_DEC_PLACE.Location = New System.Drawing.Point(106, 43)
        Me.txtTRD_TAX_REP_NRM_VAL_DEC_PLACE.MaxLength = 100
        Me.txtTRD_TAX_REP_NRM_VAL_DEC_PLACE.Name = "txtTRD_TAX_REP_NRM_VAL_DEC_PLACE"
        Me.txtTRD_TAX_REP_NRM_VAL_DEC_PLACE.Size = New System.Drawing.Size(118, 21)
        Me.txtTRD_TAX_REP_NRM_VAL_DEC_PLACE.TabIndex = 22
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(106, 23)
        Me.TextBox4.MaxLength = 100
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(118, 21)
        Me.TextBox4.TabIndex = 21
        '
        'lblTRD_TAX_REP_NRM_VAL_UNITS_ID
        '
        Me.lblTRD_TAX_REP_NRM_VAL_UNITS_ID.Location = New System.Drawing.Point(4, 214)
        Me.lblTRD_TAX_REP_NRM_VAL_UNITS_ID.Name = "lblTRD_TAX_REP_NRM_VAL_UNITS_ID"
        Me.lblTRD_TAX_REP_NRM_VAL_UNITS_ID.Size = New System.Drawing.Size(106, 20)
        Me.lblTRD_TAX_REP_NRM_VAL_UNITS_ID.Text = "NRM_VAL_UNITS_ID"
        '
        'lblTRD_TAX_REP_NRM_VAL_DEC_PLACE
        '
        Me.lblTRD_TAX_REP_NRM_VAL_DEC_PLACE.Location = New System.Drawing.Point(4, 194)
        Me.lblTRD_TAX_REP_NRM_VAL_DEC_PLACE.Name = "lblTRD_TAX_REP_NRM_VAL_DEC_PLACE"
        Me.lblTRD_TAX_REP_NRM_VAL_DEC_PLACE.Size = New System.Drawing.Size(97, 20)
        Me.lblTRD_TAX_REP_NRM_VAL_DEC_PLACE.Text = "NRM_VAL_DEC_P"
        '
        'lblTRD_TAX_REP_NRM_VAL_DAYS
        '
        Me.lblTRD_TAX_REP_NRM_VAL_DAYS.Location = New System.Drawing.Point(3, 164)
        Me.lblTRD_TAX_REP_NRM_VAL_DAYS.Name = "lblTRD_TAX_REP_NRM_VAL_DAYS"
        Me.lblTRD_TAX_REP_NRM_VAL_DAYS.Size = New System.Drawing.Size(97, 20)
        Me.lblTRD_TAX_REP_NRM_VAL_DAYS.Text = "NRM_VAL_DAYS"
        '
        'lblTRD_TAX_REP_NRM_VAL_MNTHS
        '
        Me.lblTRD_TAX_REP_NRM_VAL_MNTHS.Location = New System.Drawing.Point(4, 124)
        Me.lblTRD_TAX_REP_NRM_VAL_MNTHS.Name = "lblTRD_TAX_REP_NRM_VAL_MNTHS"
        Me.lblTRD_TAX_REP_NRM_VAL_MNTHS.Size = New System.Drawing.Size(97, 20)
        Me.lblTRD_TAX_REP_NRM_VAL_MNTHS.Text = "NRM_VAL"
        '
        'lblTRD_TAX_REP_NRM_VAL_YRS_PER
        '
        Me.lblTRD_TAX_REP_NRM_VAL_YRS_PER.Location = New System.Drawing.Point(4, 104)
        Me.lblTRD_TAX_REP_NRM_VAL_YRS_PER.Name = "lblTRD_TAX_REP_NRM_VAL_YRS_PER"
        Me.lblTRD_TAX_REP_NRM_VAL_YRS_PER.Size = New System.Drawing.Size(97, 20)
        Me.lblTRD_TAX_REP_NRM_VAL_YRS_PER.Text = "NRM_VAL_YRS"
        '
        'lblTRD_TAX_REP_NRM_VAL2
        '
        Me.lblTRD_TAX_REP_NRM_VAL2.Location = New System.Drawing.Point(4, 44)
        Me.lblTRD_TAX_REP_NRM_VAL2.Name = "lblTRD_TAX_REP_NRM_VAL2"
        Me.lblTRD_TAX_REP_NRM_VAL2.Size = New System.Drawing.Size(97, 20)
        Me.lblTRD_TAX_REP_NRM_VAL2.Text = "NRM_VAL2"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(4, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 20)
        Me.Label2.Text = "Label2"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label8.Location = New System.Drawing.Point(4, 4)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(218, 20)
        Me.Label8.Text = "TaxRep"
        '
        'txtTAR_MSR_VAL_TMR
        '
        Me.txtTAR_MSR_VAL_TMR.Location = New System.Drawing.Point(106, 143)
        Me.txtTAR_MSR_VAL_TMR.MaxLength = 4
        Me.txtTAR_MSR_VAL_TMR.Name = "txtTAR_MSR_VAL_TMR"
        Me.txtTAR_MSR_VAL_TMR.Size = New System.Drawing.Size(42, 21)
        Me.txtTAR_MSR_VAL_TMR.TabIndex = 1032
        '
        'lblTAR_MSR_VAL_TMR
        '
        Me.lblTAR_MSR_VAL_TMR.Location = New System.Drawing.Point(4, 144)
        Me.lblTAR_MSR_VAL_TMR.Name = "lblTAR_MSR_VAL_TMR"
        Me.lblTAR_MSR_VAL_TMR.Size = New System.Drawing.Size(97, 20)
        Me.lblTAR_MSR_VAL_TMR.Text = "TAR_MSR_VAL_TMR"
        '
        'txtTAR_MSR_VAL_DAT
        '
        Me.txtTAR_MSR_VAL_DAT.Location = New System.Drawing.Point(106, 63)
        Me.txtTAR_MSR_VAL_DAT.MaxLength = 10
        Me.txtTAR_MSR_VAL_DAT.Name = "txtTAR_MSR_VAL_DAT"
        Me.txtTAR_MSR_VAL_DAT.Size = New System.Drawing.Size(33, 21)
        Me.txtTAR_MSR_VAL_DAT.TabIndex = 1021
        '
        'txtTAR_MSR_ID
        '
        Me.txtTAR_MSR_ID.Location = New System.Drawing.Point(106, 83)
        Me.txtTAR_MSR_ID.MaxLength = 100
        Me.txtTAR_MSR_ID.Name = "txtTAR_MSR_ID"
        Me.txtTAR_MSR_ID.Size = New System.Drawing.Size(118, 21)
        Me.txtTAR_MSR_ID.TabIndex = 1011
        '
        'txtTAR_MSR_VAL_INT
        '
        Me.txtTAR_MSR_VAL_INT.Location = New System.Drawing.Point(184, 63)
        Me.txtTAR_MSR_VAL_INT.MaxLength = 10
        Me.txtTAR_MSR_VAL_INT.Name = "txtTAR_MSR_VAL_INT"
        Me.txtTAR_MSR_VAL_INT.Size = New System.Drawing.Size(33, 21)
        Me.txtTAR_MSR_VAL_INT.TabIndex = 12
        '
        'txtTAR_MSR_VAL_FLT
        '
        Me.txtTAR_MSR_VAL_FLT.Location = New System.Drawing.Point(145, 63)
        Me.txtTAR_MSR_VAL_FLT.MaxLength = 10
        Me.txtTAR_MSR_VAL_FLT.Name = "txtTAR_MSR_VAL_FLT"
        Me.txtTAR_MSR_VAL_FLT.Size = New System.Drawing.Size(33, 21)
        Me.txtTAR_MSR_VAL_FLT.TabIndex = 11
        '
        'lblTAR_MSR_VAL_FLT
        '
        Me.lblTAR_MSR_VAL_FLT.Location = New System.Drawing.Point(4, 64)
        Me.lblTAR_MSR_VAL_FLT.Name = "lblTAR_MSR_VAL_FLT"
        Me.lblTAR_MSR_VAL_FLT.Size = New System.Drawing.Size(97, 20)
        Me.lblTAR_MSR_VAL_FLT.Text = "TAR_MSR_VAL_FLT"
        '
        'txtTAR_MSR_ATR_CD
        '
        Me.txtTAR_MSR_ATR_CD.Location = New System.Drawing.Point(109, 212)
        Me.txtTAR_MSR_ATR_CD.MaxLength = 100
        Me.txtTAR_MSR_ATR_CD.Name = "txtTAR_MSR_ATR_CD"
        Me.txtTAR_MSR_ATR_CD.Size = New System.Drawing.Size(115, 21)
        Me.txtTAR_MSR_ATR_CD.TabIndex = 1001
        Me.txtTAR_MSR_ATR_CD.Visible = False
        '
        'cbTAR_MSR_VAL_OBJ
        '
        Me.cbTAR_MSR_VAL_OBJ.Location = New System.Drawing.Point(109, 211)
        Me.cbTAR_MSR_VAL_OBJ.Name = "cbTAR_MSR_VAL_OBJ"
        Me.cbTAR_MSR_VAL_OBJ.Size = New System.Drawing.Size(115, 22)
        Me.cbTAR_MSR_VAL_OBJ.TabIndex = 16
        '
        'txtTAR_MSR_VAL_STR
        '
        Me.txtTAR_MSR_VAL_STR.Location = New System.Drawing.Point(106, 163)
        Me.txtTAR_MSR_VAL_STR.MaxLength = 100
        Me.txtTAR_MSR_VAL_STR.Name = "txtTAR_MSR_VAL_STR"
        Me.txtTAR_MSR_VAL_STR.Size = New System.Drawing.Size(118, 21)
        Me.txtTAR_MSR_VAL_STR.TabIndex = 15
        '
        'txtTAR_MSR_UNT_CD
        '
        Me.txtTAR_MSR_UNT_CD.Location = New System.Drawing.Point(106, 123)
        Me.txtTAR_MSR_UNT_CD.MaxLength = 100
        Me.txtTAR_MSR_UNT_CD.Name = "txtTAR_MSR_UNT_CD"
        Me.txtTAR_MSR_UNT_CD.Size = New System.Drawing.Size(118, 21)
        Me.txtTAR_MSR_UNT_CD.TabIndex = 14
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(106, 103)
        Me.TextBox5.MaxLength = 100
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(118, 21)
        Me.TextBox5.TabIndex = 13
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(106, 43)
        Me.TextBox6.MaxLength = 100
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(118, 21)
        Me.TextBox6.TabIndex = 9
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(106, 23)
        Me.TextBox7.MaxLength = 100
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(118, 21)
        Me.TextBox7.TabIndex = 8
        '
        'lblTAR_MSR_VAL_STR
        '
        Me.lblTAR_MSR_VAL_STR.Location = New System.Drawing.Point(4, 214)
        Me.lblTAR_MSR_VAL_STR.Name = "lblTAR_MSR_VAL_STR"
        Me.lblTAR_MSR_VAL_STR.Size = New System.Drawing.Size(106, 20)
        Me.lblTAR_MSR_VAL_STR.Text = "TAR_MSR_VAL_STR"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(4, 194)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(97, 20)
        Me.Label6.Text = "Label6"
        '
        'lblTAR_MSR_ATR_CD
        '
        Me.lblTAR_MSR_ATR_CD.Location = New System.Drawing.Point(3, 164)
        Me.lblTAR_MSR_ATR_CD.Name = "lblTAR_MSR_ATR_CD"
        Me.lblTAR_MSR_ATR_CD.Size = New System.Drawing.Size(97, 20)
        Me.lblTAR_MSR_ATR_CD.Text = "TAR_MSR_ATR_CD"
        '
        'lblTAR_MSR_UNT_CD
        '
        Me.lblTAR_MSR_UNT_CD.Location = New System.Drawing.Point(4, 124)
        Me.lblTAR_MSR_UNT_CD.Name = "lblTAR_MSR_UNT_CD"
        Me.lblTAR_MSR_UNT_CD.Size = New System.Drawing.Size(97, 20)
        Me.lblTAR_MSR_UNT_CD.Text = "TAR_MSR_UNT_CD"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(4, 104)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(97, 20)
        Me.Label7.Text = "Label7"
        '
        'lblTAR_MSR_VAL_DAT
        '
        Me.lblTAR_MSR_VAL_DAT.Location = New System.Drawing.Point(4, 44)
        Me.lblTAR_MSR_VAL_DAT.Name = "lblTAR_MSR_VAL_DAT"
        Me.lblTAR_MSR_VAL_DAT.Size = New System.Drawing.Size(97, 20)
        Me.lblTAR_MSR_VAL_DAT.Text = "TAR_MSR_VAL_DAT"
        '
        'lblTAR_MSR_ID
        '
        Me.lblTAR_MSR_ID.Location = New System.Drawing.Point(4, 24)
        Me.lblTAR_MSR_ID.Name = "lblTAR_MSR_ID"
        Me.lblTAR_MSR_ID.Size = New System.Drawing.Size(97, 20)
        Me.lblTAR_MSR_ID.Text = "TAR_MSR_ID"
        '
        'lblTAR_NM
        '
        Me.lblTAR_NM.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblTAR_NM.Location = New System.Drawing.Point(4, 4)
        Me.lblTAR_NM.Name = "lblTAR_NM"
        Me.lblTAR_NM.Size = New System.Drawing.Size(218, 20)
        Me.lblTAR_NM.Text = "TAR_NM"
        '
        'SmartFieldForm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.pnlTAX)
        Me.KeyPreview = True
        Me.Menu = Me._mainMenu
        Me.Name = "frm201"
        Me.Text = "Направить отчет"
        Me.pnlTAX.ResumeLayout(False)
        Me.tcTax.ResumeLayout(False)
        Me.tpg1.ResumeLayout(False)
        Me.pnlTaxBase.ResumeLayout(False)
        Me.tpg2.ResumeLayout(False)
        Me.pnlTRD_TAX_REP_BG.ResumeLayout(False)
        Me.tpg3.ResumeLayout(False)
        Me.pnlTRD.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.pnlTaxRepValue.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
