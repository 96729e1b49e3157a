' A partial class for a Windows Forms window, declaring its controls and the state its code
' shares. The constructor builds the controls, and Dispose releases them when the form closes. The
' labels come in numbered groups: group 3 has two labels, and groups 4 to 11 have five labels
' each. The fields hold a selection box, mouse state, file paths, flags, and a bitmap with its
' Graphics and Pen, all kept for the form's lifetime.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run before any control field is used, because until then every
    ''' WithEvents control is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The components container is released only on an explicit dispose, and only when the
            ' designer created one, so a form without designer components skips this step.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally, the base dispose still runs if releasing the components throws,
            ' so the form's window is always torn down.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers attach through Handles clauses, and Friend makes these
    ''' controls reachable from anywhere in the same assembly.
    ''' </summary>
    Friend WithEvents lbl_cxpImg3 As System.Windows.Forms.Label
    Friend WithEvents lbl_Img3 As System.Windows.Forms.Label
    Friend WithEvents lbl_cygImg4 As System.Windows.Forms.Label
    Friend WithEvents lbl_cypImg4 As System.Windows.Forms.Label
    Friend WithEvents lbl_cxgImg4 As System.Windows.Forms.Label
    Friend WithEvents lbl_cxpImg4 As System.Windows.Forms.Label
    Friend WithEvents lbl_Img4 As System.Windows.Forms.Label
    Friend WithEvents lbl_cygImg5 As System.Windows.Forms.Label
    Friend WithEvents lbl_cypImg5 As System.Windows.Forms.Label
    Friend WithEvents lbl_cxgImg5 As System.Windows.Forms.Label
    Friend WithEvents lbl_cxpImg5 As System.Windows.Forms.Label
    Friend WithEvents lbl_Img5 As System.Windows.Forms.Label
    Friend WithEvents lbl_cygImg6 As System.Windows.Forms.Label
    Friend WithEvents lbl_cypImg6 As System.Windows.Forms.Label
    Friend WithEvents lbl_cxgImg6 As System.Windows.Forms.Label
    Friend WithEvents lbl_cxpImg6 As System.Windows.Forms.Label
    Friend WithEvents lbl_Img6 As System.Windows.Forms.Label
    Friend WithEvents lbl_cygImg7 As System.Windows.Forms.Label
    Friend WithEvents lbl_cypImg7 As System.Windows.Forms.Label
    Friend WithEvents lbl_cxgImg7 As System.Windows.Forms.Label
    Friend WithEvents lbl_cxpImg7 As System.Windows.Forms.Label
    Friend WithEvents lbl_Img7 As System.Windows.Forms.Label
    Friend WithEvents lbl_cygImg8 As System.Windows.Forms.Label
    Friend WithEvents lbl_cypImg8 As System.Windows.Forms.Label
    Friend WithEvents lbl_cxgImg8 As System.Windows.Forms.Label
    Friend WithEvents lbl_cxpImg8 As System.Windows.Forms.Label
    Friend WithEvents lbl_Img8 As System.Windows.Forms.Label
    Friend WithEvents lbl_cygImg9 As System.Windows.Forms.Label
    Friend WithEvents lbl_cypImg9 As System.Windows.Forms.Label
    Friend WithEvents lbl_cxgImg9 As System.Windows.Forms.Label
    Friend WithEvents lbl_cxpImg9 As System.Windows.Forms.Label
    Friend WithEvents lbl_Img9 As System.Windows.Forms.Label
    Friend WithEvents lbl_cygImg10 As System.Windows.Forms.Label
    Friend WithEvents lbl_cypImg10 As System.Windows.Forms.Label
    Friend WithEvents lbl_cxgImg10 As System.Windows.Forms.Label
    Friend WithEvents lbl_cxpImg10 As System.Windows.Forms.Label
    Friend WithEvents lbl_Img10 As System.Windows.Forms.Label
    Friend WithEvents lbl_cygImg11 As System.Windows.Forms.Label
    Friend WithEvents lbl_cypImg11 As System.Windows.Forms.Label
    Friend WithEvents lbl_cxgImg11 As System.Windows.Forms.Label
    Friend WithEvents lbl_cxpImg11 As System.Windows.Forms.Label
    Friend WithEvents lbl_Img11 As System.Windows.Forms.Label
    ''' <summary>
    ''' These buttons and menu items are declared like the labels, so handlers can bind to their
    ''' events by name.
    ''' </summary>
    Friend WithEvents btn_Sel_Img1 As System.Windows.Forms.Button
    Friend WithEvents btn_Cap_Img1 As System.Windows.Forms.Button
    Friend WithEvents btn_borrarimgB As System.Windows.Forms.Button
    Friend WithEvents AcercaDeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DudasSugerenciasYFallosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripbtncompartir As System.Windows.Forms.ToolStripButton

#Region "Control de parpadeo / Convertir cada tab en img"
    ''' <summary>
    ''' This field initializer runs before the constructor body, so the selection box already exists
    ''' before InitializeComponent.
    ''' </summary>
    Dim SelectionBoxObj As New SelectionBox()

    ''' <summary>
    ''' Starts False, so no press is assumed until a mouse event sets it.
    ''' </summary>
    Dim IsMouseDown As Boolean = False
    Public SelectedObjPoint As Point

#End Region

#Region "Variables Públicas"
    ''' <summary>
    ''' These public paths are Nothing until assigned, so readers should check them before use.
    ''' </summary>
    Public archivoXML As String
    Public ruta_imagenI_nueva As String
    Public ruta_imagenB_nueva As String
    Dim ruta_imagenI_vieja As String
    ''' <summary>
    ''' Booleans declared without a value start False, so imgtipoB and guardado begin False.
    ''' </summary>
    Public imgtipoB As Boolean
    Dim guardado As Boolean
#End Region

#Region "Funciones Tipo Bonus"
    ''' <summary>
    ''' The bitmap and its Graphics start as Nothing, so drawing code must create them before use.
    ''' </summary>
    Dim bitmapB As Bitmap = Nothing
    Dim graficoB As Graphics = Nothing
    ''' <summary>
    ''' The pen is also Nothing until it is assigned.
    ''' </summary>
    Dim lapizB As Pen
#End Region

End Class
