Partial Class frmAlignKF510_b
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' NumericUpDown.Value is a Decimal, and setting it outside Minimum..Maximum throws
    ''' ArgumentOutOfRangeException, so a level read back from the unit must be clamped before it is
    ''' assigned.
    ''' </summary>
    Friend WithEvents udLev53_b As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label911 As System.Windows.Forms.Label
    Friend WithEvents udLev52_b As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label912 As System.Windows.Forms.Label
    Friend WithEvents udLev65_b As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label913 As System.Windows.Forms.Label
    Friend WithEvents udLev64_b As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label914 As System.Windows.Forms.Label
    Friend WithEvents udLev49_b As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label915 As System.Windows.Forms.Label
    Friend WithEvents udLev45_b As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label916 As System.Windows.Forms.Label
    Friend WithEvents udLev40_b As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label917 As System.Windows.Forms.Label
    Friend WithEvents udLev37_b As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label918 As System.Windows.Forms.Label
    Friend WithEvents udLev29_b As System.Windows.Forms.NumericUpDown
    Friend WithEvents udLev28_b As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label919 As System.Windows.Forms.Label
    ''' <summary>
    ''' WithEvents lets Handles clauses bind to whatever control this field holds, so assigning a
    ''' new instance moves those handlers and assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents cmdBandwidth_b As System.Windows.Forms.Button
    Friend WithEvents udLev24_b As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label920 As System.Windows.Forms.Label
    Friend WithEvents udLev20_b As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label921 As System.Windows.Forms.Label
    Friend WithEvents udLev17_b As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label922 As System.Windows.Forms.Label
    Friend WithEvents udLev16_b As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label923 As System.Windows.Forms.Label
    Friend WithEvents udLev5_b As System.Windows.Forms.NumericUpDown
    Friend WithEvents udLev4_b As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label924 As System.Windows.Forms.Label
    Friend WithEvents udLev1_b As System.Windows.Forms.NumericUpDown
    Friend WithEvents udLev0_b As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label925 As System.Windows.Forms.Label
    Friend WithEvents GroupBox102 As System.Windows.Forms.GroupBox
    Friend WithEvents Label926 As System.Windows.Forms.Label
    Friend WithEvents Label927 As System.Windows.Forms.Label
    Friend WithEvents Label928 As System.Windows.Forms.Label
    Friend WithEvents Label929 As System.Windows.Forms.Label
    ''' <summary>
    ''' The timing fields hold free text that may be empty or non-numeric, so it must be parsed and
    ''' checked before use.
    ''' </summary>
    Friend WithEvents txtRX3_b As System.Windows.Forms.TextBox
    Friend WithEvents txtRX2_b As System.Windows.Forms.TextBox
    Friend WithEvents txtRX1_b As System.Windows.Forms.TextBox
    Friend WithEvents txtRX0_b As System.Windows.Forms.TextBox
    Friend WithEvents txtTX3_b As System.Windows.Forms.TextBox
    Friend WithEvents txtTX2_b As System.Windows.Forms.TextBox
    Friend WithEvents txtTX1_b As System.Windows.Forms.TextBox
    Friend WithEvents txtTX0_b As System.Windows.Forms.TextBox
    Friend WithEvents cmdSetTimings_b As System.Windows.Forms.Button
    Friend WithEvents Label930 As System.Windows.Forms.Label
    ''' <summary>
    ''' CheckedChanged fires when code sets Checked as well as when the user clicks, so setting it
    ''' while loading values also runs its handler.
    ''' </summary>
    Friend WithEvents chkUseRSSIMute_b As System.Windows.Forms.CheckBox
    Friend WithEvents chkSetLow_b As System.Windows.Forms.CheckBox
    Friend WithEvents cmdReversePowerAlarm_b As System.Windows.Forms.Button
    Friend WithEvents cmdSetPowerAlarm_b As System.Windows.Forms.Button
    Friend WithEvents picTXLow_b As System.Windows.Forms.PictureBox
    Friend WithEvents Label931 As System.Windows.Forms.Label
    Friend WithEvents Label932 As System.Windows.Forms.Label
    Friend WithEvents Label933 As System.Windows.Forms.Label
    Friend WithEvents picTXReverse_b As System.Windows.Forms.PictureBox
    Friend WithEvents picTX_b As System.Windows.Forms.PictureBox
    Friend WithEvents Label934 As System.Windows.Forms.Label
    Friend WithEvents Label935 As System.Windows.Forms.Label
    Friend WithEvents Label936 As System.Windows.Forms.Label
    Friend WithEvents Label937 As System.Windows.Forms.Label
    ''' <summary>
    ''' These readouts are Windows Forms controls, so readings that arrive on another thread must be
    ''' marshalled with Invoke before they are written here.
    ''' </summary>
    Friend WithEvents txtLowPower_b As System.Windows.Forms.TextBox
    Friend WithEvents txtPower_b As System.Windows.Forms.TextBox
    Friend WithEvents txtFault_b As System.Windows.Forms.TextBox
End Class
