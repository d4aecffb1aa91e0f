' Declares the designer half of a Windows Forms form: the controls it holds, plus a handful of
' fields that keep the form's working state. The controls are labels, picture boxes, link labels,
' check boxes, a month calendar and several Galnelia.ControlsNet.secBOTAO buttons. Each control
' field is declared WithEvents, so its events can be bound to handler methods through Handles
' clauses in any part of this partial class. The public xID_PESSOA integer is the only non-control
' member visible outside the assembly. The fields in the "Campos Globais" region are private and
' start empty or at their defaults, so they must be filled before anything reads them.
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Dictionary
Imports Stimulsoft.Report.Design
Imports Galnelia.Comum.METODOS.METODOS
Imports System.Web
Imports Galnelia.Comum
Imports Galnelia.Comum.SHA1
Imports Galnelia.Comum.CriptoHash
Imports Galnelia.Comum.AES128
Imports Galnelia.Comum.CrossCutting

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPESSOA_DADOS
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes each control reachable from any code in this assembly, not only from the form
    ''' itself. Because the fields are WithEvents, putting a different control instance into one of
    ''' them detaches its Handles-bound handlers from the old control and attaches them to the new
    ''' one.
    ''' </summary>
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblSTATUS As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblN_IDENTIFICADOR As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents mc As System.Windows.Forms.MonthCalendar
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnLIMPAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnALTERAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents imgFOTO As System.Windows.Forms.PictureBox
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCONCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents btnFECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents lnkADICIONAIS As System.Windows.Forms.LinkLabel
    Friend WithEvents chkN_DIGITAL As System.Windows.Forms.CheckBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents lnkPROVISORIO As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkVEICULOS As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkDIGITAIS As System.Windows.Forms.LinkLabel
    Friend WithEvents chkMASTER As System.Windows.Forms.CheckBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents btnPROV_FECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents lblPROVISORIO_TITULO As System.Windows.Forms.Label
    Friend WithEvents lblPROVISORIO As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents btnPERGUNTAS As Galnelia.ControlsNet.secBOTAO
    ''' <summary>
    ''' Unlike the surrounding fields, this one is Public and not WithEvents. It starts at 0 until
    ''' some caller or the form assigns it, so code holding a reference to the form can set it
    ''' before the form is shown.
    ''' </summary>
    Public xID_PESSOA As Integer
    Friend WithEvents lnkLIB_EXTRAS As System.Windows.Forms.LinkLabel
    Friend WithEvents btnFECHAREXTRAS As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents lnkFICHATREINO As System.Windows.Forms.LinkLabel
    Friend WithEvents pcbFICHASTREINO As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents lblIDADE As System.Windows.Forms.Label
    Friend WithEvents pcbFICHASAVALIACAO As System.Windows.Forms.PictureBox
    Friend WithEvents lnkFICHASAVALIACAO As System.Windows.Forms.LinkLabel

#Region "Campos Globais"

    ''' <summary>
    ''' A class-level Dim is Private in a class. Declaring the array without bounds leaves it
    ''' Nothing until it is allocated with ReDim or assigned, so indexing it earlier throws a
    ''' NullReferenceException.
    ''' </summary>
    Dim arrFOTOS() As Image

    ''' <summary>
    ''' This holds a Galnelia.Comum.TipoEstadoPessoa value. Nothing in these declarations assigns
    ''' it, so it keeps that type's default until the form stores a value.
    ''' </summary>
    Dim estado_antigo As Galnelia.Comum.TipoEstadoPessoa

    ''' <summary>
    ''' Like arrFOTOS, this Boolean array has no bounds, so it is Nothing until allocated. Each
    ''' element of a newly allocated array starts as False.
    ''' </summary>
    Dim mudouFoto As Boolean()

    ''' <summary>
    ''' This DataTable reference stays Nothing until a table is assigned. Reading Rows or Columns
    ''' before then throws.
    ''' </summary>
    Dim dtOUTROS_NIVEIS As DataTable

    ''' <summary>
    ''' As a String field with no initializer, it starts as Nothing, so calling an instance member
    ''' such as Length on it before assignment throws a NullReferenceException.
    ''' </summary>
    Dim veiculos As String

    ''' <summary>
    ''' This is a second DataTable reference, held apart from dtOUTROS_NIVEIS, and it is also
    ''' Nothing until a table is assigned to it.
    ''' </summary>
    Dim dtTURMAS As DataTable

#End Region

End Class
