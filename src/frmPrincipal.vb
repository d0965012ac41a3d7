' A designer-generated partial form class that declares the main window's controls as fields and
' manages their lifetime. The constructor calls InitializeComponent, which creates and places the
' controls. Dispose releases the components container first, then lets the base Form release the
' rest. Two class-level Boolean flags hold form state. Every control field is declared WithEvents,
' so any method with a Handles clause for one of them is attached to that control's events
' whenever the field is assigned.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first, because every control field below stays Nothing until it
    ''' does, so no control can be used before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components container
        ' throws.
        Try
            ' When disposing is False the call comes from finalization, so managed objects are
            ' left alone. The Nothing check covers a form whose designer never created the
            ' container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form disposes its window handle and the child controls in its Controls
            ' collection.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend lets other code in the same assembly reach these controls. With WithEvents, assigning
    ''' a new object to a field moves its Handles-bound event handlers to that object.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnSalirSistema As System.Windows.Forms.Button
    Friend WithEvents WwwlorsavelcomarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WwwlorsavelcomarToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PedidosEnviadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfPorFamiliaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DescPorMarcaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClientesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfiguraciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActualizarDatosLocalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActualizarBasesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handlers can change controls
    ''' directly.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents btnCatalogo As System.Windows.Forms.Button
    Friend WithEvents btnUsuario As System.Windows.Forms.Button
    Friend WithEvents btnCarrito As System.Windows.Forms.Button
    Friend WithEvents btnActualizar As System.Windows.Forms.Button
    Friend WithEvents btnTXT As System.Windows.Forms.Button
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents lblFechaAct As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gbCatalogo As System.Windows.Forms.GroupBox
    Friend WithEvents gbPedidos As System.Windows.Forms.GroupBox
    Friend WithEvents lblSelecion As System.Windows.Forms.Label
    Friend WithEvents txtCoincidencia As System.Windows.Forms.TextBox
    Friend WithEvents cmbFamilias As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents ptbImagen As System.Windows.Forms.PictureBox
    Friend WithEvents btnDescargaimg As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblCodigoSelec As System.Windows.Forms.Label
    Friend WithEvents lblPP As System.Windows.Forms.Label
    Friend WithEvents txtSugerido As System.Windows.Forms.TextBox
    Friend WithEvents txtBeneficio As System.Windows.Forms.TextBox
    Friend WithEvents txtPreciopublico As System.Windows.Forms.TextBox
    Friend WithEvents txtIva As System.Windows.Forms.TextBox
    Friend WithEvents lblB As System.Windows.Forms.Label
    Friend WithEvents lblPC As System.Windows.Forms.Label
    Friend WithEvents lblIva As System.Windows.Forms.Label
    Friend WithEvents lblD3 As System.Windows.Forms.Label
    Friend WithEvents txtDescuento3 As System.Windows.Forms.TextBox
    Friend WithEvents txtDescuento2 As System.Windows.Forms.TextBox
    Friend WithEvents txtDescuento1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPreciolista As System.Windows.Forms.TextBox
    Friend WithEvents lblD2 As System.Windows.Forms.Label
    Friend WithEvents lblD1 As System.Windows.Forms.Label
    Friend WithEvents lblPL As System.Windows.Forms.Label
    ''' <summary>
    ''' DataGridView1 and gridPedidos are separate grids, and each one fires its own events.
    ''' </summary>
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents lblAlertaUpdate As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents gridPedidos As System.Windows.Forms.DataGridView
    Friend WithEvents btnmulti As System.Windows.Forms.Button
    Friend WithEvents btnEliminarItem As System.Windows.Forms.Button
    Friend WithEvents btnPedirCarro As System.Windows.Forms.Button
    Friend WithEvents btnExportarCarro As System.Windows.Forms.Button
    Friend WithEvents btnVaciarCarro As System.Windows.Forms.Button
    Friend WithEvents btnActualizarP As System.Windows.Forms.Button
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents txtmsjupdateprecio As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnExcel As System.Windows.Forms.Button

    Dim _descargarFichero As Boolean   'controla si hay que descagar ficheros
    ''' <summary>
    ''' Dim at class level makes the field Private, and the flag starts as False for each new form.
    ''' </summary>
    Dim band_Carga As Boolean = False
End Class
