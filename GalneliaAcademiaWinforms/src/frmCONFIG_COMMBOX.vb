' Declares the designer-created controls of a Windows form as fields: two sets, each with two
' secFLATBOTAO buttons, two secCOMBOBOX boxes, a cboESTADO combo box and three labels, plus one
' integer field shared across the partial class.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCONFIG_COMMBOX
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers elsewhere in the partial class attach to these controls through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents btn46 As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btn45 As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents cmb46 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents cmb45 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents cboESTADO23 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents btn48 As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btn47 As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents cmb48 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents cmb47 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents cboESTADO24 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label73 As System.Windows.Forms.Label

    ''' <summary>
    ''' Dim at class level makes this field Private, and it holds zero until assigned.
    ''' </summary>
    Dim mID_EQUIP As Integer

End Class
