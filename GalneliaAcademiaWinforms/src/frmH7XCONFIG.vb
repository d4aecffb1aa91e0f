Imports Galnelia.Comum

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmH7XCONFIG
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The Windows Forms Designer rewrites this region whenever the form is edited visually, so
    ''' hand edits here can be lost. Each control is Friend WithEvents so that Handles clauses
    ''' elsewhere in the class can bind to its events. Removing WithEvents from a field breaks every
    ''' Handles clause that names it at compile time.
    ''' </summary>
    Friend WithEvents tbcGERAL As System.Windows.Forms.TabControl
    ''' <summary>
    ''' A TabPage is displayed only after it is added to a TabControl's TabPages collection.
    ''' Declaring the field creates no control, and the field stays Nothing until an instance is
    ''' assigned, so reading any of these page fields earlier throws NullReferenceException.
    ''' </summary>
    Friend WithEvents tbpPERIFERICOS As System.Windows.Forms.TabPage
    ''' <summary>
    ''' btnRECEBER and btnENVIAR are typed as secFLATBOTAO from Galnelia.ControlsNet, not as a
    ''' System.Windows.Forms button, so the events a Handles clause can name on them are the ones
    ''' that type exposes.
    ''' </summary>
    Friend WithEvents btnRECEBER As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnENVIAR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents tbpACESSO As System.Windows.Forms.TabPage
    Friend WithEvents tbpAVANCADO As System.Windows.Forms.TabPage
    Friend WithEvents tbpBIOMETRIA As System.Windows.Forms.TabPage
    Friend WithEvents tbpFORMATACAO As System.Windows.Forms.TabPage
    Friend WithEvents tbpMENSAGENS As System.Windows.Forms.TabPage

    ''' <summary>
    ''' Fields with numbered designer names such as Label11 or PictureBox2 carry no meaning in the
    ''' name. Any code that refers to one is tied to that exact identifier, so renaming it in the
    ''' designer needs the same rename at each reference.
    ''' </summary>
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Because these are WithEvents fields, assigning a new control to one detaches every
    ''' Handles-bound handler from the old instance and attaches it to the new one. Disposing the
    ''' old control without reassigning the field leaves the handlers bound to the disposed object.
    ''' </summary>
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCONCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    ''' <summary>
    ''' tbcRELE and its pages tbpRELE1 through tbpRELE5 are separate fields. Code that reaches the
    ''' pages by index through TabPages and code that names each field only agree if the pages sit
    ''' in the collection in the order of their suffixes.
    ''' </summary>
    Friend WithEvents tbcRELE As System.Windows.Forms.TabControl
    Friend WithEvents tbpRELE1 As System.Windows.Forms.TabPage
    Friend WithEvents tbpRELE2 As System.Windows.Forms.TabPage
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents cboBIOMETRICO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents cboLEITOR2 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents cboLEITOR1 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents cboTECLADO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents lblBIOMETRICO As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents tbpRELE3 As System.Windows.Forms.TabPage
    Friend WithEvents tbpRELE4 As System.Windows.Forms.TabPage
    Friend WithEvents tbpRELE5 As System.Windows.Forms.TabPage
    Friend WithEvents tbcSENSORES As System.Windows.Forms.TabControl
    Friend WithEvents tbpSENSOR1 As System.Windows.Forms.TabPage
    Friend WithEvents tbpSENSOR2 As System.Windows.Forms.TabPage

    ''' <summary>
    ''' A RadioButton with the default AutoCheck unchecks every other RadioButton in the same parent
    ''' container when it becomes checked. optNF1 and optNA1 therefore form one choice only if they
    ''' share a parent, and in different containers both can be checked at once.
    ''' </summary>
    Friend WithEvents optNF1 As System.Windows.Forms.RadioButton
    Friend WithEvents optNA1 As System.Windows.Forms.RadioButton
    Friend WithEvents cboRELE1 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents chkSENSOR1 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' In a CheckedListBox the checked items (CheckedItems, CheckedIndices) are tracked apart from
    ''' the selection. With the default CheckOnClick of False, one click selects a row and a second
    ''' click toggles it. ItemCheck is raised before CheckedItems shows the new state.
    ''' </summary>
    Friend WithEvents clstSENSOR1 As System.Windows.Forms.CheckedListBox
    Friend WithEvents optBOTAO1 As System.Windows.Forms.RadioButton
    Friend WithEvents optPORTA1 As System.Windows.Forms.RadioButton
    Friend WithEvents optBOTAO2 As System.Windows.Forms.RadioButton
    Friend WithEvents optPORTA2 As System.Windows.Forms.RadioButton
    Friend WithEvents clstSENSOR2 As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkSENSOR2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkHIBERNACAO As System.Windows.Forms.CheckBox
    Friend WithEvents cboGRAVACAO As Galnelia.ControlsNet.secCOMBOBOX

    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cboLIBERACAO As Galnelia.ControlsNet.secCOMBOBOX

    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents chkTEMPOBLOQ As System.Windows.Forms.CheckBox
    Friend WithEvents chkMODOES As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' chkANTIPASS, lblANTIPASSTEMPO and nudANTIPASS are independent controls. Checking the box
    ''' does not show, hide, enable or disable the other two unless code does so.
    ''' </summary>
    Friend WithEvents chkANTIPASS As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cboREVISTA As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cboAUTOON As Galnelia.ControlsNet.secCOMBOBOX

    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents btnBIOPADRAO As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents optINTERNO As System.Windows.Forms.RadioButton
    Friend WithEvents optEXTERNO As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' A TrackBar's Value must lie between Minimum and Maximum, which are 0 and 10 by default.
    ''' Assigning a value outside that range to trkSENSIBILIDADE, trkQUALIDADE, trkRAPIDO or
    ''' trkSEGURANCA throws ArgumentOutOfRangeException, so any stored value loaded into them must
    ''' already be in range.
    ''' </summary>
    Friend WithEvents trkSENSIBILIDADE As System.Windows.Forms.TrackBar
    Friend WithEvents trkQUALIDADE As System.Windows.Forms.TrackBar
    Friend WithEvents trkRAPIDO As System.Windows.Forms.TrackBar
    Friend WithEvents trkSEGURANCA As System.Windows.Forms.TrackBar
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    ''' <summary>
    ''' lblSENSIBILIDADE, lblQUALIDADE, lblRAPIDO and lblSEGURANCA are separate Labels. Their text
    ''' does not follow the TrackBars on its own and changes only when code assigns it.
    ''' </summary>
    Friend WithEvents lblSENSIBILIDADE As System.Windows.Forms.Label
    Friend WithEvents lblQUALIDADE As System.Windows.Forms.Label
    Friend WithEvents lblRAPIDO As System.Windows.Forms.Label
    Friend WithEvents lblSEGURANCA As System.Windows.Forms.Label
    Friend WithEvents tbcFORMATACAO As System.Windows.Forms.TabControl
    Friend WithEvents tbpFUNCOES As System.Windows.Forms.TabPage
    Friend WithEvents tbpFERIADOS As System.Windows.Forms.TabPage
    Friend WithEvents tbpACIONAMENTOS As System.Windows.Forms.TabPage
    Friend WithEvents tbpLISTA As System.Windows.Forms.TabPage
    Friend WithEvents tbpHORARIOS As System.Windows.Forms.TabPage
    Friend WithEvents tbpMSGESPECIFICA As System.Windows.Forms.TabPage
    ''' <summary>
    ''' When no row is selected, a ListBox reports SelectedIndex as -1 and SelectedItem as Nothing.
    ''' Code reading lstDIGITOS has to handle that case before it uses the index or the item.
    ''' </summary>
    Friend WithEvents lstDIGITOS As System.Windows.Forms.ListBox
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal kept between Minimum and Maximum, which are 0 and 100 by
    ''' default, and setting it outside that range throws ArgumentOutOfRangeException. Converting it
    ''' with CInt rounds halves to even, so 2.5 becomes 2 and 3.5 becomes 4.
    ''' </summary>
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkFUNCOES As System.Windows.Forms.CheckBox
    Friend WithEvents chkMENSAGENS As System.Windows.Forms.CheckBox
    Friend WithEvents chkHORARIOS As System.Windows.Forms.CheckBox
    Friend WithEvents chkLISTA As System.Windows.Forms.CheckBox
    Friend WithEvents chkACIONAMENTOS As System.Windows.Forms.CheckBox
    Friend WithEvents chkFERIADOS As System.Windows.Forms.CheckBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    ''' <summary>
    ''' The suffixes 1 to 5 on nudTEMPOR, optNF, optNA and cboRELE match the five tbpRELE pages only
    ''' by name. Code that handles them by number has to use the same suffix across all four kinds
    ''' of control.
    ''' </summary>
    Friend WithEvents nudTEMPOR1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudTEMPOR2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents optNF2 As System.Windows.Forms.RadioButton
    Friend WithEvents optNA2 As System.Windows.Forms.RadioButton
    Friend WithEvents cboRELE2 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents nudTEMPOR3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents optNF3 As System.Windows.Forms.RadioButton
    Friend WithEvents optNA3 As System.Windows.Forms.RadioButton
    Friend WithEvents cboRELE3 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents nudTEMPOR4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents optNF4 As System.Windows.Forms.RadioButton
    Friend WithEvents optNA4 As System.Windows.Forms.RadioButton
    Friend WithEvents cboRELE4 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents nudTEMPOR5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents optNF5 As System.Windows.Forms.RadioButton
    Friend WithEvents optNA5 As System.Windows.Forms.RadioButton
    Friend WithEvents cboRELE5 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents lblHIBERNACAO As System.Windows.Forms.Label
    ''' <summary>
    ''' Disabling nudHIBERNACAO does not clear it. A disabled NumericUpDown still returns its last
    ''' Value when read, so code that should ignore it while chkHIBERNACAO is unchecked must test
    ''' the box itself.
    ''' </summary>
    Friend WithEvents nudHIBERNACAO As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkLEITORAS As System.Windows.Forms.CheckBox
    Friend WithEvents chkVISITANTES As System.Windows.Forms.CheckBox
    Friend WithEvents chkHABILITARFUNCOES As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' With the default ThreeState of False, clicking never reaches Indeterminate, but code can
    ''' still set CheckState to Indeterminate, and then Checked reads True. Checked is False only
    ''' for CheckState.Unchecked.
    ''' </summary>
    Friend WithEvents chkBIOMETRIAONLINE As System.Windows.Forms.CheckBox
    Friend WithEvents chkPERIODO As System.Windows.Forms.CheckBox
    Friend WithEvents chkBLOQUEAR1N As System.Windows.Forms.CheckBox
    Friend WithEvents chkDUPLO As System.Windows.Forms.CheckBox
    Friend WithEvents chkINVERTIDA As System.Windows.Forms.CheckBox
    Friend WithEvents chkSINALIZAR As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents chkOCULTAR_DIG As System.Windows.Forms.CheckBox
    Friend WithEvents chkMASTER As System.Windows.Forms.CheckBox
    Friend WithEvents chkSENHA As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents chkPADRAOD As System.Windows.Forms.CheckBox
    Friend WithEvents chkPADRAOT As System.Windows.Forms.CheckBox
    Friend WithEvents chkLETRAS As System.Windows.Forms.CheckBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    ''' <summary>
    ''' CheckedChanged is raised both on the button that becomes unchecked and on the one that
    ''' becomes checked. A handler bound to optDIGMANUAL and optDIGAUTOMATIC therefore runs twice
    ''' per switch, and it can tell the two calls apart by reading Checked.
    ''' </summary>
    Friend WithEvents optDIGMANUAL As System.Windows.Forms.RadioButton
    Friend WithEvents optDIGAUTOMATIC As System.Windows.Forms.RadioButton
    Friend WithEvents lblAUTOON As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents cboDIGITOS As Galnelia.ControlsNet.secCOMBOBOX
    ''' <summary>
    ''' Disabling pnlDIGITOS makes each child control report Enabled as False. Enabling the panel
    ''' again returns each child to its own Enabled setting, and hiding the panel hides every child
    ''' with it.
    ''' </summary>
    Friend WithEvents pnlDIGITOS As System.Windows.Forms.Panel
    Friend WithEvents btnENVIAR_DIG As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents lblANTIPASSTEMPO As System.Windows.Forms.Label
    Friend WithEvents nudANTIPASS As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdVERIFICA_FORM As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnFORMATACAO As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnMSG_ENVIAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnMSG_RECEBER As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tbpPADRAO As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox
    Friend WithEvents tbpENTRADA As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox16 As System.Windows.Forms.PictureBox
    Friend WithEvents tbpSAIDA As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox17 As System.Windows.Forms.PictureBox
    Friend WithEvents cboMENSPADRAO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents nudMENSENTRADA As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboMENSENTRADA As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents PictureBox21 As System.Windows.Forms.PictureBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents nudMENSSAIDA As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboMENSSAIDA As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents PictureBox18 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox19 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Each of these TextBoxes keeps the default MaxLength of 32767 characters unless MaxLength is
    ''' set. Text reads as a zero-length string, never Nothing, while a box is blank.
    ''' </summary>
    Friend WithEvents txtPADRAOLINHA1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPADRAOLINHA2 As System.Windows.Forms.TextBox
    Friend WithEvents txtENTRADALINHA2 As System.Windows.Forms.TextBox
    Friend WithEvents txtENTRADALINHA1 As System.Windows.Forms.TextBox
    Friend WithEvents txtSAIDALINHA2 As System.Windows.Forms.TextBox
    Friend WithEvents txtSAIDALINHA1 As System.Windows.Forms.TextBox
    Friend WithEvents lblPERCENTUAL As System.Windows.Forms.Label
    Friend WithEvents nudREVISTA As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' ValueChanged, like CheckedChanged and SelectedIndexChanged, is raised when code assigns a
    ''' value, not only on user edits. Loading stored settings into nudFUNCOES and the other fields
    ''' therefore runs any handler bound to those events.
    ''' </summary>
    Friend WithEvents nudFUNCOES As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents nudFERIADOS As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents nudACIONAMENTOS As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents nudCOLABORADORES As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents nudPERHOR As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents nudHORARIOS As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents nudPERIODOS As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents nudDURACAO As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents nudESCALAS As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents nudUSUMENS As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents nudMENSAGENS As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents PictureBox20 As System.Windows.Forms.PictureBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents txtSENHA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents pnlREGISTROSOFF As Galnelia.ControlsNet.secPANEL
    Friend WithEvents cboMODO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chk485 As System.Windows.Forms.CheckBox
    Friend WithEvents txtPORTA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents lblPORTA As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents pnlPROCESSANDO As Galnelia.ControlsNet.secPANEL
    Friend WithEvents lblPROC_AVISO As System.Windows.Forms.Label
    ''' <summary>
    ''' ProgressBar.Value must stay between Minimum and Maximum, 0 and 100 by default, and 101
    ''' throws ArgumentOutOfRangeException. A percentage computed as done * 100 \ total gives 50 for
    ''' 3 of 6, and it needs total above zero because integer division by zero throws.
    ''' </summary>
    Friend WithEvents prbPROC As System.Windows.Forms.ProgressBar
    Friend WithEvents cmdABRIR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents pnlCOPIAR_ABRIR As Galnelia.ControlsNet.secPANEL
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnCOPIAR_OK As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCOPIAR_CANC As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label10 As System.Windows.Forms.Label
    ''' <summary>
    ''' Friend makes each control reachable from any code in the same assembly, so renaming or
    ''' removing one can break callers outside this class as well.
    ''' </summary>
    Friend WithEvents cboEQUIPAMENTO As System.Windows.Forms.ComboBox
    Friend WithEvents btnREC_DIG As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents pnlFORMAT_MSG As Galnelia.ControlsNet.secPANEL
    Friend WithEvents txtFORMAT_MSG As System.Windows.Forms.TextBox
    Friend WithEvents cmdFORMAT_OK As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents chkDESATIVAR_ICMP As System.Windows.Forms.CheckBox
    Friend WithEvents btnDESC_USB As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents lblVERSAO As System.Windows.Forms.Label
    Friend WithEvents tbpPROCESSOS As System.Windows.Forms.TabPage
    Friend WithEvents cboPROC_PORTA_ABERTA As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents cboPROC_BOTOEIRA As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents cboPROC_PORTA_ARROMBADA As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents tbpCONTROLADORAS As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox22 As System.Windows.Forms.PictureBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    ''' <summary>
    ''' With the default AllowUserToAddRows of True, a DataGridView keeps an extra blank row at the
    ''' end. For three data rows Rows.Count is 4, and that last row has IsNewRow True and holds no
    ''' cell values.
    ''' </summary>
    Friend WithEvents dgvGRADE_CONTROLADORAS As System.Windows.Forms.DataGridView
    Friend WithEvents pnlRECEBER_CONTROLADORAS As Galnelia.ControlsNet.secPANEL
    Friend WithEvents PictureBox23 As System.Windows.Forms.PictureBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents cboPROC_PORTA_FORCADA As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label49 As System.Windows.Forms.Label
    ''' <summary>
    ''' Controls on a TabPage that is not selected still keep their values and can be read and
    ''' written. Switching pages in tbcDIVERSAS only changes which page is displayed.
    ''' </summary>
    Friend WithEvents tbcDIVERSAS As System.Windows.Forms.TabControl
    Friend WithEvents tbpDIV_DIVERSAS As System.Windows.Forms.TabPage
    Friend WithEvents tbpDIV_BIOMETRIA As System.Windows.Forms.TabPage
    Friend WithEvents chkSOM_DIGITAR As System.Windows.Forms.CheckBox
    Friend WithEvents tbpDIV_ONLINE As System.Windows.Forms.TabPage
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents nudLATENCIA_OFFLINE As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents nudTIMEOUT_PROCESSAMENTO As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label68 As System.Windows.Forms.Label
    ''' <summary>
    ''' chkAMBOSLADOS, chkAMBOSLADOS_LEITORAS and chkAMBOSLADOS_NAO_VISITANTES are separate
    ''' CheckBoxes. The field antes_ambos_lados is a plain Boolean with no binding to any of them,
    ''' so it holds only what code last stored in it.
    ''' </summary>
    Friend WithEvents chkAMBOSLADOS As System.Windows.Forms.CheckBox
    Friend WithEvents chkAMBOSLADOS_LEITORAS As System.Windows.Forms.CheckBox
    Friend WithEvents chkAMBOSLADOS_NAO_VISITANTES As System.Windows.Forms.CheckBox
    Friend WithEvents lblORION_CR As System.Windows.Forms.Label
    Friend WithEvents pnlSINCRO_GPRS As Galnelia.ControlsNet.secPANEL
    Friend WithEvents imgSINCRO_GPRS As System.Windows.Forms.PictureBox
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents lblSINCRO_GPRS As System.Windows.Forms.Label
    ''' <summary>
    ''' cmdCANCELAR and btnCANCELAR are distinct fields of the same secBOTAO type. A Handles clause
    ''' that names one of them never runs for events raised by the other.
    ''' </summary>
    Friend WithEvents cmdCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents tbpDIV_GPRS As System.Windows.Forms.TabPage
    Friend WithEvents cboGPRS_RECONEXAO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    ''' <summary>
    ''' With DecimalPlaces at its default of 0, nudGPRS_TIMEOUT displays whole numbers, but a Value
    ''' assigned from code keeps its fraction. Assigning 30.6 shows 31 while Value stays 30.6, so
    ''' consumers should convert Value explicitly.
    ''' </summary>
    Friend WithEvents nudGPRS_TIMEOUT As System.Windows.Forms.NumericUpDown
#End Region
    ''' <summary>
    ''' Until the first assignment this reads 0, so any comparison made before then is against 0.
    ''' </summary>
    Private ultimos_digitos_configurado As Integer
    ''' <summary>
    ''' Starts as False, and nothing in these declarations sets it.
    ''' </summary>
    Private alterou_dados As Boolean
    ''' <summary>
    ''' Starts as False until assigned.
    ''' </summary>
    Private antes_ambos_lados As Boolean
    ''' <summary>
    ''' Both message strings are Nothing until assigned, not an empty string. Calling a String
    ''' member on either one before then throws a NullReferenceException.
    ''' </summary>
    Private sMsg_NaoSincronizado As String
    ''' <summary>
    ''' Concatenating with &amp; treats Nothing as adding no characters, so building text from
    ''' sMsg_Sincronizado or sMsg_NaoSincronizado with &amp; does not throw before they are
    ''' assigned, unlike calling a member on them.
    ''' </summary>
    Private sMsg_Sincronizado As String

End Class
