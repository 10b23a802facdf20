<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Public Class frmAlignKM4000
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The control fields declared below have no initializer, so each one is Nothing until
    ''' InitializeComponent assigns it. Any code that reads those fields, event handlers included,
    ''' must therefore run after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even if disposing the component container
        ' throws. The base Form still releases its window handle and child controls before the
        ' exception propagates.
        Try
            ' disposing is True only on an explicit Dispose call and False when the finalizer
            ' calls this method. Managed objects such as the container are touched only in the
            ' True case. AndAlso short-circuits, so components is checked for Nothing before
            ' Dispose is called on it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This runs last, with the same disposing flag, so the base class follows the same
            ' managed or unmanaged path after the container's components have been released.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this class subscribe to these controls' events through Handles
    ''' clauses. Assigning a different object to one of these fields moves those subscriptions to
    ''' the new object and detaches them from the old one.
    ''' </summary>
    Friend WithEvents tcKM4000Align As System.Windows.Forms.TabControl
    ''' <summary>
    ''' Declaring a TabPage field creates nothing by itself; a page is visible only once an instance
    ''' is assigned and added to the TabControl's TabPages collection.
    ''' </summary>
    Friend WithEvents TabPage31 As System.Windows.Forms.TabPage
    Friend WithEvents gbFlash_4 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Eight labels numbered 0 to 7 are declared here from 7 down to 0. The number in the name is
    ''' their only link, so code that treats them as a series has to map each number to its own
    ''' field.
    ''' </summary>
    Friend WithEvents lblADC7_4 As System.Windows.Forms.Label
    Friend WithEvents lblADC6_4 As System.Windows.Forms.Label
    Friend WithEvents lblADC5_4 As System.Windows.Forms.Label
    Friend WithEvents lblADC4_4 As System.Windows.Forms.Label
    Friend WithEvents lblADC3_4 As System.Windows.Forms.Label
    Friend WithEvents lblADC2_4 As System.Windows.Forms.Label
    Friend WithEvents lblADC1_4 As System.Windows.Forms.Label
    Friend WithEvents lblADC0_4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox85 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' TX and RX text boxes come in four pairs numbered 3 down to 0, with RX declared before TX in
    ''' each pair and a Label field after each pair.
    ''' </summary>
    Friend WithEvents txtRX3_4 As System.Windows.Forms.TextBox
    Friend WithEvents txtTX3_4 As System.Windows.Forms.TextBox
    Friend WithEvents Label725 As System.Windows.Forms.Label
    Friend WithEvents txtRX2_4 As System.Windows.Forms.TextBox
    Friend WithEvents txtTX2_4 As System.Windows.Forms.TextBox
    Friend WithEvents Label724 As System.Windows.Forms.Label
    Friend WithEvents txtRX1_4 As System.Windows.Forms.TextBox
    Friend WithEvents txtTX1_4 As System.Windows.Forms.TextBox
    Friend WithEvents Label723 As System.Windows.Forms.Label
    Friend WithEvents txtRX0_4 As System.Windows.Forms.TextBox
    Friend WithEvents txtTX0_4 As System.Windows.Forms.TextBox
    Friend WithEvents Label722 As System.Windows.Forms.Label
    Friend WithEvents Label721 As System.Windows.Forms.Label
    Friend WithEvents gbTxTimer_4 As System.Windows.Forms.GroupBox
    Friend WithEvents chkTimer_4 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox89 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdSet_4 As System.Windows.Forms.Button
    Friend WithEvents txtMute_4 As System.Windows.Forms.TextBox
    Friend WithEvents txtL2_4 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox87 As System.Windows.Forms.GroupBox
    Friend WithEvents lblLValue_4 As System.Windows.Forms.Label
    Friend WithEvents lblRSSIvalue_4 As System.Windows.Forms.Label
    Friend WithEvents gbButtons_4 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdAux_4 As System.Windows.Forms.Button
    Friend WithEvents cmdAlert_4 As System.Windows.Forms.Button
    Friend WithEvents Label719 As System.Windows.Forms.Label
    ''' <summary>
    ''' From here through picPTT1_4, PictureBox fields alternate with Label fields, giving seven
    ''' pictures in all.
    ''' </summary>
    Friend WithEvents picClear_4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label720 As System.Windows.Forms.Label
    Friend WithEvents picDown_4 As System.Windows.Forms.PictureBox
    Friend WithEvents lblup_4 As System.Windows.Forms.Label
    Friend WithEvents picUp_4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label717 As System.Windows.Forms.Label
    Friend WithEvents picIgn_4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label716 As System.Windows.Forms.Label
    Friend WithEvents picAlarm_4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label715 As System.Windows.Forms.Label
    Friend WithEvents picPTT2_4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label714 As System.Windows.Forms.Label
    Friend WithEvents picPTT1_4 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCTCSSDecode_4 As System.Windows.Forms.Button
    Friend WithEvents GroupBox74 As System.Windows.Forms.GroupBox
    Friend WithEvents cboComSpeed_4 As System.Windows.Forms.ComboBox
    Friend WithEvents cboAlignBand_4 As System.Windows.Forms.ComboBox
    Friend WithEvents cmdDecodeDCS_4 As System.Windows.Forms.Button
    Friend WithEvents cmdDecodeOff_4 As System.Windows.Forms.Button
    Friend WithEvents GroupBox55 As System.Windows.Forms.GroupBox
    Friend WithEvents cboTones_4 As System.Windows.Forms.ComboBox
    Friend WithEvents cmdSendTones_4 As System.Windows.Forms.Button
    Friend WithEvents GroupBox82 As System.Windows.Forms.GroupBox
    Friend WithEvents lblToneDec_4 As System.Windows.Forms.Label
    Friend WithEvents picTone_4 As System.Windows.Forms.PictureBox
    Friend WithEvents lblToneDecode_4 As System.Windows.Forms.Label
    Friend WithEvents cboDCS_4 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCTCSS_4 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox83 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdDisplayTest As System.Windows.Forms.Button
    ''' <summary>
    ''' udTXPwr_4 and cboTXPwr_4 are separate controls with independent values; nothing in these
    ''' declarations keeps them in step.
    ''' </summary>
    Friend WithEvents udTXPwr_4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboTXPwr_4 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox84 As System.Windows.Forms.GroupBox
    Friend WithEvents udChannel_4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdB_4 As System.Windows.Forms.Button
    Friend WithEvents gbInternalSettings_4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label713 As System.Windows.Forms.Label
    ''' <summary>
    ''' The udProd NumericUpDown fields are numbered 0 to 26, 27 in all, but are declared out of
    ''' order: 24, then 23 down to 12, then 11 down to 0, then 26 and 25. Find a given number by
    ''' name rather than by position. Each holds a Decimal Value kept between its Minimum and
    ''' Maximum, so integer use needs a conversion.
    ''' </summary>
    Friend WithEvents udProd24_4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label701 As System.Windows.Forms.Label
    Friend WithEvents Label702 As System.Windows.Forms.Label
    Friend WithEvents Label703 As System.Windows.Forms.Label
    Friend WithEvents Label704 As System.Windows.Forms.Label
    Friend WithEvents Label705 As System.Windows.Forms.Label
    Friend WithEvents Label706 As System.Windows.Forms.Label
    Friend WithEvents Label707 As System.Windows.Forms.Label
    Friend WithEvents Label708 As System.Windows.Forms.Label
    Friend WithEvents Label709 As System.Windows.Forms.Label
    Friend WithEvents Label710 As System.Windows.Forms.Label
    Friend WithEvents Label711 As System.Windows.Forms.Label
    Friend WithEvents Label712 As System.Windows.Forms.Label
    Friend WithEvents udProd23_4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents udProd22_4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents udProd21_4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents udProd20_4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents udProd19_4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents udProd18_4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents udProd17_4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents udProd16_4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents udProd15_4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents udProd14_4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents udProd13_4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents udProd12_4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label689 As System.Windows.Forms.Label
    Friend WithEvents Label690 As System.Windows.Forms.Label
    Friend WithEvents Label691 As System.Windows.Forms.Label
    Friend WithEvents Label692 As System.Windows.Forms.Label
    Friend WithEvents Label693 As System.Windows.Forms.Label
    Friend WithEvents Label694 As System.Windows.Forms.Label
    Friend WithEvents Label695 As System.Windows.Forms.Label
    Friend WithEvents Label696 As System.Windows.Forms.Label
    Friend WithEvents Label697 As System.Windows.Forms.Label
    Friend WithEvents Label698 As System.Windows.Forms.Label
    Friend WithEvents Label699 As System.Windows.Forms.Label
    Friend WithEvents Label700 As System.Windows.Forms.Label
    Friend WithEvents cmdSave_4 As System.Windows.Forms.Button
    Friend WithEvents udProd11_4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents udProd10_4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents udProd9_4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents udProd8_4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents udProd7_4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents udProd6_4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents udProd5_4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents udProd4_4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents udProd3_4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents udProd2_4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents udProd1_4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents udProd0_4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdDCS_4 As System.Windows.Forms.Button
    Friend WithEvents cmdCTCSS_4 As System.Windows.Forms.Button
    Friend WithEvents cmdM_4 As System.Windows.Forms.Button
    Friend WithEvents cmdFFSKLow_4 As System.Windows.Forms.Button
    Friend WithEvents cmdFFSKHigh_4 As System.Windows.Forms.Button
    Friend WithEvents cmdG_4 As System.Windows.Forms.Button
    Friend WithEvents cmdD_4 As System.Windows.Forms.Button
    Friend WithEvents cmdC_4 As System.Windows.Forms.Button
    Friend WithEvents cmdX_4 As System.Windows.Forms.Button
    Friend WithEvents cmdA_4 As System.Windows.Forms.Button
    ''' <summary>
    ''' Windows Forms timers raise Tick on the UI thread through the message loop. A Tick handler
    ''' can therefore touch controls directly, but a slow handler stalls the form, and further ticks
    ''' wait until it returns.
    ''' </summary>
    Friend WithEvents tmrTimerCount_4 As System.Windows.Forms.Timer
    ''' <summary>
    ''' This timer has its own Interval and Enabled state, separate from tmrTimerCount_4, so
    ''' starting or stopping one has no effect on the other.
    ''' </summary>
    Friend WithEvents tmrTXTimer As System.Windows.Forms.Timer
    Friend WithEvents chkRearPTT_4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkTXTimer_4 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' No Tick is raised until Enabled is True or Start is called, and ticks continue at the set
    ''' Interval until Stop is called or Enabled is set to False.
    ''' </summary>
    Friend WithEvents tmrRSSI As System.Windows.Forms.Timer
    Friend WithEvents lblTXTime_4 As System.Windows.Forms.Label
    Friend WithEvents tmrDisplayTest As System.Windows.Forms.Timer
    Friend WithEvents cmdExtPwr As System.Windows.Forms.Button
    Friend WithEvents cmdReformatFlash As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents udProd26_4 As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' VB names are case-insensitive, so the lower-case label999 still clashes with any other
    ''' member spelled Label999 in this class, including those in other parts of the partial class.
    ''' </summary>
    Friend WithEvents label999 As System.Windows.Forms.Label
    Friend WithEvents udProd25_4 As System.Windows.Forms.NumericUpDown

    ''' <summary>
    ''' Dim at class level declares a Private instance field. A Boolean without an initializer
    ''' starts False, so AuxState, AlertState and ExtPowerState all begin False for each new form
    ''' and hold separate values per open instance.
    ''' </summary>
    Dim AuxState As Boolean
    Dim AlertState As Boolean
    Dim ExtPowerState As Boolean
    ''' <summary>
    ''' The explicit False matches the Boolean default. As a Private instance field, Loading is
    ''' visible only inside this class, and each form instance keeps its own copy.
    ''' </summary>
    Private Loading As Boolean = False
End Class
