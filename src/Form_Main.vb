' Declares the designer-managed half of the main form: the tray icons, picture boxes and labels,
' the pair of disk read and write performance counters, the timers, and the context menu items.
' All of these are WithEvents fields, so handlers can bind to them through Handles clauses. Below
' them sits the form's own state: icon and bitmap arrays, rescan bookkeeping, peak read and write
' speeds, full-disk warning settings, tooltips, window drag offsets and an array of str_Counter
' values. The constructor only runs InitializeComponent, which must finish before any of these
' controls is touched. Dispose releases the component container first and then the base form.
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Web.HttpUtility

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally pairing means a failure while disposing the container cannot skip the
        ' base class cleanup below.
        Try
            ' Components are released only on an explicit Dispose (disposing True), because during
            ' finalization other managed objects must not be touched. The Nothing check covers a
            ' form whose container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs last, inside Finally, so the base form releases its handle and child controls
            ' even when components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each field is WithEvents, so assigning a new instance moves its Handles-bound handlers from
    ''' the old object to the new one.
    ''' </summary>
    Friend WithEvents HDDLED_SysTray As System.Windows.Forms.NotifyIcon
    Friend WithEvents SYSTRAY_Classic_Idle As System.Windows.Forms.NotifyIcon
    Friend WithEvents SYSTRAY_Classic_R As System.Windows.Forms.NotifyIcon
    Friend WithEvents SYSTRAY_Classic_W As System.Windows.Forms.NotifyIcon
    ''' <summary>
    ''' PCHDD_Read and PCHDD_Write are declared as a read/write pair of System.Diagnostics
    ''' performance counters.
    ''' </summary>
    Friend WithEvents PCHDD_Read As System.Diagnostics.PerformanceCounter
    Friend WithEvents PCHDD_Write As System.Diagnostics.PerformanceCounter
    ''' <summary>
    ''' Six Windows Forms timers are declared in this list. This timer type raises Tick on the UI
    ''' thread, so its handlers can touch these controls without marshalling.
    ''' </summary>
    Friend WithEvents Timer_LED As System.Windows.Forms.Timer
    Friend WithEvents ContextMenuStrip_HDD As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TSM_Lock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Restore_Window_Pos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_LED_Size As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem_Hide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_HideSysTray As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Autostart As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem_HDDMonitor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_HDDRefresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_WindowStyle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Rescan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem_CKUPD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Register As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_About As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer_POS As System.Windows.Forms.Timer
    Friend WithEvents Timer_Rescan As System.Windows.Forms.Timer
    Friend WithEvents Timer_Update As System.Windows.Forms.Timer
    Friend WithEvents Timer_Close As System.Windows.Forms.Timer
    Friend WithEvents Timer_SystrayRecreate As System.Windows.Forms.Timer
    Friend WithEvents ToolStripMenuItem_TransparencyNormal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Transparency25 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Transparency50 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Transparency75 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_UpdReallyFast As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_UpdFastest As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_UpdFast As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_UpdNormal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_UpdSlow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_UpdSlowest As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_UpdReallySlow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_DiskSpace As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_FDS_Disabled As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_FDS_100 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SYSTRAY_Disc_W As System.Windows.Forms.NotifyIcon
    Friend WithEvents TSM_LED_Type_Systray As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_SysTray_Type_Classic As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_SysTray_Type_Disk As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label_Speed_R As System.Windows.Forms.Label
    Friend WithEvents Label_Speed_W As System.Windows.Forms.Label
    Friend WithEvents TSM_Bars_Speed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSM_LED_Custom_Theme As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HDDLED_DriveLED_R As System.Windows.Forms.PictureBox
    Friend WithEvents HDDLED_DriveLED_W As System.Windows.Forms.PictureBox
    Friend WithEvents HDDLED_DriveLED_I As System.Windows.Forms.PictureBox
    Friend WithEvents TSM_LED_Type_DriveLED As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label_Background As System.Windows.Forms.Label

#Region " Varibili e Costanti Modulo "

    'I Simboli per le Icone
    Private HDD_Icons(8) As Icon
    ''' <summary>
    ''' Like HDD_Icons, each of these arrays has upper bound 8 and therefore nine slots, indexed 0
    ''' through 8. Index 9 would throw IndexOutOfRangeException.
    ''' </summary>
    Private HDD_Icons_DISK(8) As Icon
    Private HDD_IconsFORM(8) As Bitmap
    Private HDD_IconsBMP_16(8) As Bitmap

    'Variabili per il Riconoscimento degli HDD
    Private HDD_Rescan As Boolean = False
    ''' <summary>
    ''' Starts at -1, a value no string or array length can take, alongside HDD_Rescan False and an
    ''' empty HDD_LastNames.
    ''' </summary>
    Private HDD_RescanLenght As Integer = -1
    Private HDD_LastRescan As Integer
    Private HDD_LastNames As String = ""

    'Variabili Globali Generiche
    Private HDD_BarsSpeed As Boolean = True
    Private HDD_MaxSpeed_R As Single = 0
    Private HDD_MaxSpeed_W As Single = 0
    ''' <summary>
    ''' Evaluated when the form instance is created, so it starts one hour before construction
    ''' rather than at DateTime.MinValue.
    ''' </summary>
    Private HDD_MaxSpeed_Time As DateTime = Now.AddHours(-1)

    'Variabile per il FullDiskSpaceWarning
    Private HDD_FDS As Boolean = False
    Private HDD_FDS_Space As Double = 100000000
    ''' <summary>
    ''' The full-disk warning starts off, with an empty last-warning string and repetition disabled.
    ''' HDD_FDS_Space is a Double, so it can hold values beyond Integer range.
    ''' </summary>
    Private HDD_FDS_LastWarning As String = ""
    Private HDD_FDS_RepeatWarning As Boolean = False

    'Variabili per i Menu e le Finestre Popup
    Private HDD_ToolTip As New ToolTip
    ''' <summary>
    ''' HDD_ToolTip_Object is typed Object, so whatever it holds must be cast back before any
    ''' control-specific member is used.
    ''' </summary>
    Private HDD_ToolTip_Show As Boolean = False
    Private HDD_ToolTip_Object As Object

    'Variabili per il Riposizionamento del SysTray
    Private HDD_SysTray_Recreate As Integer = 0

    'Variabili per la Finestra LatestChanges
    Private HDD_LDS_ToolTip As New ToolTip

    'Timer per il CHK Update
    Private PRV_Timer_CKUPD As Integer = 0

    'Variabili per lo spostamento della Form
    Private PRV_DeltaX As Integer
    ''' <summary>
    ''' PRV_DeltaX and PRV_DeltaY are Integers that stay 0 until assigned.
    ''' </summary>
    Private PRV_DeltaY As Integer

    'Dichiarazioni per il Contatore di PErformance
    Private PRV_PCounter() As str_Counter

#End Region

    ''' <summary>
    ''' The WithEvents fields above are Nothing until InitializeComponent assigns them, so it must
    ''' run here before any other code uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
