' Runs a service and alignment screen that talks to a connected unit over the serial port owned by
' MDIParent1. Every button, check box and up-down handler puts a command string into the shared
' ServCommand and then calls SendIt, which frames the command, writes it and clears ServCommand,
' so the command must be set again before each send. Replies held in Serv go through
' DecodeService_n, which refreshes the text boxes, colours and up-down values. While
' DecodeService_n writes values that came from the unit it sets the shared Change flag, and the
' ValueChanged handlers check that flag so they do not send those values straight back. Four
' Boolean fields hold the state of the toggle buttons between clicks.
Option Strict Off
Option Explicit On
Public Class frmAlignKF510_n
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Toggle state for the Mod Off button. It starts False, so the first click sends "T7" and sets
	''' it True.
	''' </summary>
	Dim ModOff As Boolean
	''' <summary>
	''' Toggle state for the TalkThrough button. It starts False, so the first click sends "T1".
	''' </summary>
	Dim TalkThrough As Boolean
	''' <summary>
	''' Toggle state for the AF Lock button. It starts False, so the first click sends "T5".
	''' </summary>
	Dim AFLock As Boolean
	''' <summary>
	''' Toggle state for the ring button. It starts False, so the first click sends "T3".
	''' </summary>
	Dim RingCheck As Boolean
	
	''' <summary>
	''' Any exception from showing the form is passed to GetExceptionInfo and cleared, so a failed
	''' layout does not stop the load.
	''' </summary>
	Private Sub frmAlignKF510_n_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Try
			formShow()
			
		Catch excep As Exception
			Call GetExceptionInfo(excep, "")
			Err.Clear()
		End Try
	End Sub
	
	
	''' <summary>
	''' Places the form 30 pixels down from the top and makes it as wide as MDIParent1 and 100
	''' pixels shorter than it.
	''' </summary>
	Sub formShow()
		Try
			
			Me.Location = New Point(0, 30)
			Me.Width = MDIParent1.Width
			Me.Height = MDIParent1.Height - 100
			Me.Show()
			Me.Visible = True
			
		Catch excep As Exception
			Call GetExceptionInfo(excep, "")
			Err.Clear()
		End Try
		
	End Sub
	
	''' <summary>
	''' Frames ServCommand between SSM and ESM and writes it to the serial port. It sends only when
	''' Mode is Align, Product is KG510 and a port number above zero is set. Otherwise the command is
	''' dropped without notice. ServCommand is cleared in every case, so each caller must set it
	''' again before calling.
	''' </summary>
	Sub SendIt()
		
		Try
			
			If Mode = OperationMode.Align And Product = ProductType.KG510 Then
				If CurrentComPort > 0 Then
					MDIParent1.WriteToSerial(Chr(SSM) & ServCommand & Chr(ESM)) 'Build Send String
					' Only the bare command is echoed, without the SSM and ESM framing characters.
					' Right keeps the newest 60 characters, so if the box holds 59 characters and
					' "WC1205" is added, the oldest five are dropped.
					MDIParent1.txtOut.Text = Microsoft.VisualBasic.Right(MDIParent1.txtOut.Text & ServCommand, 60) 'add to the sent string and limit it to the most current 60 characters
				End If
				
			End If
			' This logging runs even when the mode, product or port check stopped the send.
			Console.WriteLine("ServCommand-" & ServCommand)
			ServCommand = ""
			
		Catch excep As Exception
			Call GetExceptionInfo(excep, "")
			Err.Clear()
		End Try
		
	End Sub
	
	''' <summary>
	''' Sends "A", "Q" and "R" in that order, one SendIt each, because SendIt clears ServCommand
	''' after every send. The "Q" and "R" replies are later shown by DecodeService_n.
	''' </summary>
	Private Sub cmdEnterService_n_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEnterService_n.Click
		Try
			TextBox19.Text = ""
			ServCommand = "A" 'Enter Service Mode
			SendIt()
			ServCommand = "Q" 'Ask for Software Ver
			SendIt()
			ServCommand = "R" 'Get EEPROM load
			SendIt()
			
			' Calls the bandwidth handler twice so both bandwidth commands go out. With Bandwidth
			' False the first call sends "10" and sets it True. Setting it True again makes the
			' second call send "11", which leaves Bandwidth False and the button showing
			' "12.5kHz".
			Bandwidth = False
			cmdBandwidth_n_Click(cmdBandwidth_n, eventArgs)
			Bandwidth = True
			cmdBandwidth_n_Click(cmdBandwidth_n, eventArgs)
			
		Catch excep As Exception
			Call GetExceptionInfo(excep, "")
			Err.Clear()
		End Try
	End Sub
	
	Private Sub cmdExitServiceMode_n_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExitServiceMode_n.Click
		Try
			ServCommand = "Z" 'Exit Service Mode
			SendIt()
		Catch excep As Exception
			Call GetExceptionInfo(excep, "")
			Err.Clear()
		End Try
	End Sub
	
	Private Sub cmdTXOn_n_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTXOn_n.Click
		Try
			ServCommand = "C" 'TX On
			SendIt()
		Catch excep As Exception
			Call GetExceptionInfo(excep, "")
			Err.Clear()
		End Try
	End Sub
	
	Private Sub cmdTXOff_n_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTXOff_n.Click
		Try
			ServCommand = "D" 'TX Off
			SendIt()
		Catch excep As Exception
			Call GetExceptionInfo(excep, "")
			Err.Clear()
		End Try
	End Sub
	
	Private Sub cmdFFSKOff_n_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFFSKOff_n.Click
		Try
			ServCommand = "G0" 'FFSK Off
			SendIt()
		Catch excep As Exception
			Call GetExceptionInfo(excep, "")
			Err.Clear()
		End Try
	End Sub
	
	Private Sub cmdFFSKBr_n_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFFSKBr_n.Click
		Try
			ServCommand = "G1" 'FFSK Revs
			SendIt()
		Catch excep As Exception
			Call GetExceptionInfo(excep, "")
			Err.Clear()
		End Try
	End Sub
	
	Private Sub cmdFFSK1_n_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFFSK1_n.Click
		Try
			ServCommand = "G2" 'FFSK 1's
			SendIt()
		Catch excep As Exception
			Call GetExceptionInfo(excep, "")
			Err.Clear()
		End Try
	End Sub
	
	Private Sub cmdFFSK0_n_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFFSK0_n.Click
		Try
			ServCommand = "G3" 'FFSK 0's
			SendIt()
		Catch excep As Exception
			Call GetExceptionInfo(excep, "")
			Err.Clear()
		End Try
	End Sub
	
	Private Sub cmdTonesOff_n_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTonesOff_n.Click
		Try
			' Resets the decode label to black. The "O" reply in DecodeService_n later turns it
			' green or red.
			lblDecode_n.ForeColor = Color.Black
			ServCommand = "K0" 'Tones Off
			SendIt()
		Catch excep As Exception
			Call GetExceptionInfo(excep, "")
			Err.Clear()
		End Try
	End Sub
	
	Private Sub cmdCTCSS_n_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCTCSS_n.Click
		Try
			' The selected list index becomes two hex digits. Index 10 gives Hex "A", then "00A",
			' and Right keeps "0A", so "K10A" is sent. With nothing selected the index is -1, Hex
			' gives "FFFFFFFF", and "FF" is sent.
			ServCommand = "K1" & Microsoft.VisualBasic.Right("00" & Hex(cboCTCSS_n.SelectedIndex), 2) 'CTCSS
			SendIt()
		Catch excep As Exception
			Call GetExceptionInfo(excep, "")
			Err.Clear()
		End Try
	End Sub
	
	Private Sub cmdDCS_n_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDCS_n.Click
		Try
			ServCommand = "K2" & Microsoft.VisualBasic.Right("00" & Hex(cboDCS_n.SelectedIndex), 2) 'DCS
			SendIt()
		Catch excep As Exception
			Call GetExceptionInfo(excep, "")
			Err.Clear()
		End Try
	End Sub
	
	Private Sub cmdSelcall_n_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSelcall_n.Click
		Try
			ServCommand = "K3" & Microsoft.VisualBasic.Right("00" & Hex(cboSelcall_n.SelectedIndex), 2) 'Selcall
			SendIt()
		Catch excep As Exception
			Call GetExceptionInfo(excep, "")
			Err.Clear()
		End Try
	End Sub
	
	Private Sub cmdModOff_n_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdModOff_n.Click
		Try
			' Each click flips the flag and sends the matching command, "T6" when turning off and
			' "T7" when turning on. The button text is updated after the send.
			If ModOff Then
				ModOff = False
				ServCommand = "T6" 'Mod Off Off
				SendIt()
				cmdModOff_n.Text = "Mod Off OFF"
			Else
				ModOff = True
				ServCommand = "T7" 'Mod Off On
				SendIt()
				cmdModOff_n.Text = "Mod Off ON"
			End If
		Catch excep As Exception
			Call GetExceptionInfo(excep, "")
			Err.Clear()
		End Try
	End Sub
	
	Private Sub cmdTT_n_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTT_n.Click
		Try
			If TalkThrough Then
				TalkThrough = False
				ServCommand = "T0" 'TT off
				SendIt()
				cmdTT_n.Text = "TT Off"
			Else
				TalkThrough = True
				ServCommand = "T1" 'TT On
				SendIt()
				cmdTT_n.Text = "TT On"
			End If
		Catch excep As Exception
			Call GetExceptionInfo(excep, "")
			Err.Clear()
		End Try
	End Sub
	
	Private Sub cmdAFLock_n_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAFLock_n.Click
		Try
			If AFLock Then
				AFLock = False
				ServCommand = "T4" 'AF Lock off
				SendIt()
				cmdAFLock_n.Text = "AF Lock OFF"
			Else
				AFLock = True
				ServCommand = "T5" 'AF Lock on
				SendIt()
				cmdAFLock_n.Text = "AF Lock ON"
				
			End If
		Catch excep As Exception
			Call GetExceptionInfo(excep, "")
			Err.Clear()
		End Try
	End Sub
	
	Private Sub cmdB_n_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdB_n.Click
		Try
			' The channel is padded to four decimal digits, so 7 is sent as "B0007". Values above
			' 9999 keep only their last four digits.
			ServCommand = "B" & Microsoft.VisualBasic.Right("0000" & CStr(udChannel_n.Value), 4)
			SendIt()
		Catch excep As Exception
			Call GetExceptionInfo(excep, "")
			Err.Clear()
		End Try
	End Sub
	
	Private Sub udChannel_n_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles udChannel_n.ValueChanged
		Try
			' When AmLoaded is False, changing the channel sends nothing. The button handler above
			' sends the same command without this check.
			If Not AmLoaded Then Exit Sub
			ServCommand = "B" & Microsoft.VisualBasic.Right("0000" & CStr(udChannel_n.Value), 4)
			SendIt()
		Catch excep As Exception
			Call GetExceptionInfo(excep, "")
			Err.Clear()
		End Try
	End Sub
	
	Private Sub udTONEMODHigh_n_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles udTONEMODHigh_n.ValueChanged
		Try
			' Change is True while DecodeService_n writes values read from the unit, so those
			' updates are not sent back. Both the high and the low values are always sent
			' together. High 18 and Low 5 give "WC1205".
			If Not (Change) Then
				ServCommand = "WC" & Microsoft.VisualBasic.Right("00" & Hex(udTONEMODHigh_n.Value), 2) & Microsoft.VisualBasic.Right("00" & Hex(udTONEMODLow_n.Value), 2)
				SendIt()
			End If
		Catch excep As Exception
			Call GetExceptionInfo(excep, "")
			Err.Clear()
		End Try
	End Sub
	
	Private Sub udTONEMODLow_n_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles udTONEMODLow_n.ValueChanged
		Try
			' Builds the same "WC" command as the high handler, so changing either control sends
			' both values.
			If Not (Change) Then
				ServCommand = "WC" & Microsoft.VisualBasic.Right("00" & Hex(udTONEMODHigh_n.Value), 2) & Microsoft.VisualBasic.Right("00" & Hex(udTONEMODLow_n.Value), 2)
				SendIt()
			End If
		Catch excep As Exception
			Call GetExceptionInfo(excep, "")
			Err.Clear()
		End Try
	End Sub
	
	Private Sub udVol1_n_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles udVol1_n.ValueChanged
		Try
			If Not (Change) Then
				' One hex byte followed by a fixed "00". A volume of 200 gives "C8", so "WEC800"
				' is sent.
				ServCommand = "WE" & Microsoft.VisualBasic.Right("00" & Hex(udVol1_n.Value), 2) & "00"
				SendIt()
			End If
		Catch excep As Exception
			Call GetExceptionInfo(excep, "")
			Err.Clear()
		End Try
	End Sub
	
	Private Sub udVol2_n_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles udVol2_n.ValueChanged
		Try
			If Not (Change) Then
				' Same format as the first volume control. A value of 15 gives "WF0F00".
				ServCommand = "WF" & Microsoft.VisualBasic.Right("00" & Hex(udVol2_n.Value), 2) & "00"
				SendIt()
			End If
		Catch excep As Exception
			Call GetExceptionInfo(excep, "")
			Err.Clear()
		End Try
	End Sub
	
	Private Sub udSqPot_n_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles udSqPot_n.ValueChanged
		Try
			If Not (Change) Then
				' Same format as the volume controls. A value of 255 gives "WJFF00".
				ServCommand = "WJ" & Microsoft.VisualBasic.Right("00" & Hex(udSqPot_n.Value), 2) & "00"
				SendIt()
			End If
		Catch excep As Exception
			Call GetExceptionInfo(excep, "")
			Err.Clear()
		End Try
	End Sub
	
	Private Sub cmdSetPowerAlarm_n_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSetPowerAlarm_n.Click
		Try
			' "WK" carries no value field.
			ServCommand = "WK"
		Catch excep As Exception
			Call GetExceptionInfo(excep, "")
			Err.Clear()
		End Try
		' This SendIt sits after the Try block and is not covered by its Catch.
		SendIt()
	End Sub
	
	Private Sub cmdReversePowerAlarm_n_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReversePowerAlarm_n.Click
		
		Try
			' Sends the fixed command "WL0", which carries no control value.
			ServCommand = "WL0"
			SendIt()
		Catch excep As Exception
			Call GetExceptionInfo(excep, "")
			Err.Clear()
		End Try
	End Sub
	
	Private Sub cmdRing_n_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRing_n.Click
		Try
			' Each click flips RingCheck and sends "T2" or "T3". The button text is set after the
			' send.
			If RingCheck Then
				RingCheck = False
				ServCommand = "T2" 'Stop Ring
				SendIt()
				cmdRing_n.Text = "Stop Ring Tone"
			Else
				RingCheck = True
				ServCommand = "T3" 'Start Ring
				SendIt()
				cmdRing_n.Text = "Start Ring / Lamp Test"
			End If
		Catch excep As Exception
			Call GetExceptionInfo(excep, "")
			Err.Clear()
		End Try
	End Sub
	
	Private Sub cmdSetSer_n_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSetSer_n.Click
		Try
			' ComSpeed must be set before OpenACommPort is called, because the port is reopened
			' with whatever ComSpeed holds at that moment. Each click switches between 9600 and
			' 4800.
			If SerialRate Then
				SerialRate = False
				ComSpeed = "9600,N,8,1"
				MDIParent1.OpenACommPort()
				cmdSetSer_n.Text = "Serial is 9600"
			Else
				SerialRate = True
				ComSpeed = "4800,N,8,1"
				MDIParent1.OpenACommPort()
				cmdSetSer_n.Text = "Serial is 4800"
			End If
		Catch excep As Exception
			Call GetExceptionInfo(excep, "")
			Err.Clear()
		End Try
	End Sub
	
	Private Sub cmdSetTimings_n_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSetTimings_n.Click
		Try
			' Each text box is parsed with CInt and kept in the shared TX and RX values. Text that
			' is not a number throws here, the Catch handles it, and nothing is sent. Any values
			' parsed before the failure are still stored.
			TX0 = CInt(txtTX0_n.Text)
			' The command is "L8" followed by eight values of two hex digits each, in the order
			' TX0 to TX3 and then RX0 to RX3. A TX0 of 10 adds "0A".
			ServCommand = "L8" & Microsoft.VisualBasic.Right("00" & Hex(TX0), 2)
			TX1 = CInt(txtTX1_n.Text)
			ServCommand = ServCommand & Microsoft.VisualBasic.Right("00" & Hex(TX1), 2)
			
			TX2 = CInt(txtTX2_n.Text)
			ServCommand = ServCommand & Microsoft.VisualBasic.Right("00" & Hex(TX2), 2)
			TX3 = CInt(txtTX3_n.Text)
			ServCommand = ServCommand & Microsoft.VisualBasic.Right("00" & Hex(TX3), 2)
			
			RX0 = CInt(txtRX0_n.Text)
			ServCommand = ServCommand & Microsoft.VisualBasic.Right("00" & Hex(RX0), 2)
			RX1 = CInt(txtRX1_n.Text)
			ServCommand = ServCommand & Microsoft.VisualBasic.Right("00" & Hex(RX1), 2)
			
			RX2 = CInt(txtRX2_n.Text)
			ServCommand = ServCommand & Microsoft.VisualBasic.Right("00" & Hex(RX2), 2)
			RX3 = CInt(txtRX3_n.Text)
			ServCommand = ServCommand & Microsoft.VisualBasic.Right("00" & Hex(RX3), 2)
			SendIt()
			' Waits 200 through MDIParent1.Delay after the send, before the handler returns.
			Call MDIParent1.Delay(200)
		Catch excep As Exception
			Call GetExceptionInfo(excep, "")
			Err.Clear()
		End Try
	End Sub
	
	Private Sub cmdBandwidth_n_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBandwidth_n.Click
		Try
			' When Bandwidth is True, sends "11", clears the flag, shows "12.5kHz" and makes only
			' the high tone control visible. Otherwise it sends "10", sets the flag, shows "25kHz"
			' and makes only the low tone control visible.
			If Bandwidth Then 'Toggle Between Bandwidths
				ServCommand = "11"
				SendIt()
				Bandwidth = False
				cmdBandwidth_n.Text = "12.5kHz"
				udTONEMODHigh_n.Visible = True
				udTONEMODLow_n.Visible = False
				
			Else
				ServCommand = "10"
				SendIt()
				Bandwidth = True
				cmdBandwidth_n.Text = "25kHz"
				udTONEMODHigh_n.Visible = False
				udTONEMODLow_n.Visible = True
				
			End If
		Catch excep As Exception
			Call GetExceptionInfo(excep, "")
			Err.Clear()
		End Try
	End Sub
	
	''' <summary>
	''' Parses one reply held in Serv and chooses the action by its first character. Replies
	''' starting with any character not listed below are ignored.
	''' </summary>
	Sub DecodeService_n()
		Dim flevel As Integer
		Try
			' Only an upper-case "L" is left out of the txtIn echo, so a reply starting with a
			' lower-case "l" is still shown there. The echo keeps the newest 60 characters, like
			' txtOut.
			If Microsoft.VisualBasic.Left(Serv, 1) <> "L" Then
				MDIParent1.txtIn.Text = Microsoft.VisualBasic.Right(MDIParent1.txtIn.Text & Serv, 60)
			End If
			Select Case Microsoft.VisualBasic.Left(Serv, 1)
				Case "d" 'Debug string
					' The two characters after the "d" are shown as a tag, followed by everything
					' from the fourth character on. A reply shorter than three characters makes
					' Right throw, and the Catch handles it.
					lb.Items.Add(Mid(Serv, 2, 2) & " " & Microsoft.VisualBasic.Right(Serv, Len(Serv) - 3))
					
				Case "C" 'ACK
				Case "D" 'NACK
				Case "L", "l"
					' Val with an "&h" prefix reads each pair of characters as hex, and Str adds a
					' leading space. A "1F" pair shows as " 31". A missing pair reads as 0.
					txtRSSI_n.Text = Str(Val("&h" & Mid(Serv, 2, 2)))
					txtAlarm_n.Text = Str(Val("&h" & Mid(Serv, 4, 2)))
					txtFault_n.Text = Str(Val("&h" & Mid(Serv, 6, 2)))
					txtPower_n.Text = Str(Val("&h" & Mid(Serv, 8, 2)))
					txtLowPower_n.Text = Str(Val("&h" & Mid(Serv, 10, 2)))
					
					' The meaning of the flags is not the same for all three. Alarm 0 turns green
					' on "1", while alarms 1 and 2 turn green on "0".
					If Mid(Serv, 12, 1) = "1" Then
						picAlarm0_n.BackColor = System.Drawing.Color.LimeGreen
					Else
						picAlarm0_n.BackColor = System.Drawing.Color.Red
					End If
					If Mid(Serv, 13, 1) = "0" Then
						picAlarm1_n.BackColor = System.Drawing.Color.LimeGreen
					Else
						picAlarm1_n.BackColor = System.Drawing.Color.Red
					End If
					If Mid(Serv, 14, 1) = "0" Then
						picAlarm2_n.BackColor = System.Drawing.Color.LimeGreen
					Else
						picAlarm2_n.BackColor = System.Drawing.Color.Red
					End If
					
				Case "O" 'RX Tone Det Mute
					' "+" turns the label green and "-" turns it red. Any other character leaves
					' the colour as it was.
					If Mid(Serv, 2, 1) = "+" Then
						lblDecode_n.ForeColor = System.Drawing.Color.LimeGreen
					End If
					If Mid(Serv, 2, 1) = "-" Then
						lblDecode_n.ForeColor = System.Drawing.Color.Red
					End If
					
					
				Case "Q" 'Get SW name
					' Shows everything after the leading "Q".
					TextBox19.Text = Microsoft.VisualBasic.Right(Serv, Len(Serv) - 1)
				Case "R" 'Get EEPROM Settings
					' Setting Change first stops the ValueChanged and CheckedChanged handlers from
					' sending these EEPROM values back to the unit.
					Change = True
					' Each level is a hex pair at a fixed position: 10, 18, 20, 26 and 28. A value
					' above the control's Maximum is shown as 0 instead. "FF" reads as 255, and a
					' short reply makes CInt throw.
					flevel = CInt("&h" & Mid(Serv, 10, 2))
					If flevel <= udTONEMODHigh_n.Maximum Then
						udTONEMODHigh_n.Value = flevel
					Else
						udTONEMODHigh_n.Value = 0
					End If
					
					flevel = CInt("&h" & Mid(Serv, 18, 2))
					If flevel <= udVol1_n.Maximum Then
						udVol1_n.Value = flevel
					Else
						udVol1_n.Value = 0
					End If
					
					flevel = CInt("&h" & Mid(Serv, 20, 2))
					If flevel <= udVol2_n.Maximum Then
						udVol2_n.Value = flevel
					Else
						udVol2_n.Value = 0
					End If
					
					flevel = CInt("&h" & Mid(Serv, 26, 2))
					If flevel <= udTXPower_n.Maximum Then
						udTXPower_n.Value = flevel
					Else
						udTXPower_n.Value = 0
					End If
					
					flevel = CInt("&h" & Mid(Serv, 28, 2))
					If flevel <= udSqPot_n.Maximum Then
						udSqPot_n.Value = flevel
					Else
						udSqPot_n.Value = 0
					End If
					
					' The eight timing bytes sit back to back from position 30 to 45. They are
					' stored in the shared values and shown in decimal in the text boxes, which
					' cmdSetTimings_n_Click later reads back.
					TX0 = CInt("&h" & Mid(Serv, 30, 2))
					TX1 = CInt("&h" & Mid(Serv, 32, 2))
					TX2 = CInt("&h" & Mid(Serv, 34, 2))
					TX3 = CInt("&h" & Mid(Serv, 36, 2))
					RX0 = CInt("&h" & Mid(Serv, 38, 2))
					RX1 = CInt("&h" & Mid(Serv, 40, 2))
					RX2 = CInt("&h" & Mid(Serv, 42, 2))
					RX3 = CInt("&h" & Mid(Serv, 44, 2))
					txtTX0_n.Text = CStr(TX0)
					txtTX1_n.Text = CStr(TX1)
					txtTX2_n.Text = CStr(TX2)
					txtTX3_n.Text = CStr(TX3)
					txtRX0_n.Text = CStr(RX0)
					txtRX1_n.Text = CStr(RX1)
					txtRX2_n.Text = CStr(RX2)
					txtRX3_n.Text = CStr(RX3)
					flevel = CInt("&h" & Mid(Serv, 46, 2))
					' A zero flag at position 46 hides the RSSI mute settings. A nonzero flag
					' shows them only when it is "01", as in the "WM" echo. Otherwise the display is
					' left as it was.
					If flevel = 0 Then
						chkUseRSSIMute_n.Checked = False
						udMuteRSSIHigh_n.Visible = False
						udMuteRSSILow_n.Visible = False
						lblRssiMuteOpen_n.Visible = False
						lblRssiMuteclose_n.Visible = False
					Else
						If Mid(Serv, 46, 2) = "01" Then
							chkUseRSSIMute_n.Checked = True
							udMuteRSSIHigh_n.Visible = True
							udMuteRSSILow_n.Visible = True
							lblRssiMuteOpen_n.Visible = True
							lblRssiMuteclose_n.Visible = True
						End If
					End If
					Change = False
				Case "T" 'Talkthough
					' Only "0" and "1" change the TalkThrough text. The TalkThrough field is not
					' updated here.
					If Mid(Serv, 2, 1) = "0" Then cmdTT_n.Text = "TalkThrough Off"
					If Mid(Serv, 2, 1) = "1" Then cmdTT_n.Text = "TalkThrough On"
				Case "W" 'Updated
					Change = True
					' The second character names the setting that was updated, and positions 3 and
					' 4 carry its new value in hex. Unlike the "R" path, there is no Maximum
					' check. A value out of range makes the up-down throw, and the Catch resets
					' Change.
					Select Case Mid(Serv, 2, 1)
						Case "C"
							udTONEMODHigh_n.Value = CInt("&h" & Mid(Serv, 3, 2))
						Case "E"
							udVol1_n.Value = CInt("&h" & Mid(Serv, 3, 2))
						Case "F"
							udVol2_n.Value = CInt("&h" & Mid(Serv, 3, 2))
						Case "G"
							udMuteRSSIHigh_n.Value = CInt("&h" & Mid(Serv, 3, 2))
						Case "H"
							udMuteRSSILow_n.Value = CInt("&h" & Mid(Serv, 3, 2))
						Case "I"
							udTXPower_n.Value = CInt("&h" & Mid(Serv, 3, 2))
						' "N" and "I" both set the TX power control.
						Case "N"
							udTXPower_n.Value = CInt("&h" & Mid(Serv, 3, 2))
						Case "J"
							udSqPot_n.Value = CInt("&h" & Mid(Serv, 3, 2))
						Case "M"
							' Only "00" and "01" change the RSSI mute display. Any other value
							' leaves it as it was.
							If Mid(Serv, 3, 2) = "00" Then
								chkUseRSSIMute_n.Checked = False
								udMuteRSSIHigh_n.Visible = False
								udMuteRSSILow_n.Visible = False
								lblRssiMuteOpen_n.Visible = False
								lblRssiMuteclose_n.Visible = False
							ElseIf Mid(Serv, 3, 2) = "01" Then 
								chkUseRSSIMute_n.Checked = True
								udMuteRSSIHigh_n.Visible = True
								udMuteRSSILow_n.Visible = True
								lblRssiMuteOpen_n.Visible = True
								lblRssiMuteclose_n.Visible = True
							End If
						Case "U"
							' Shows a message box confirming the EEPROM update.
							MsgBox("EEPROM Updated", MsgBoxStyle.OkOnly, "EEPROM Setting")
					End Select
					Change = False
			End Select
		Catch excep As Exception
			Call GetExceptionInfo(excep, "")
			Err.Clear()
			' A reply that fails part way must not leave the level handlers blocked.
			Change = False
		End Try
	End Sub
	
	Private Sub udTXPower_n_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles udTXPower_n.ValueChanged
		Try
			If Not (Change) Then
				' TX power is one hex byte followed by a single "0". A value of 100 gives "64", so
				' "WI640" is sent.
				ServCommand = "WI" & Microsoft.VisualBasic.Right("00" & Hex(udTXPower_n.Value), 2) & "0"
				SendIt()
			End If
		Catch excep As Exception
			Call GetExceptionInfo(excep, "")
			Err.Clear()
		End Try
	End Sub
	
	Private Sub chkUseRSSIMute_n_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkUseRSSIMute_n.CheckedChanged
		Try
			' The Change check skips sending when DecodeService_n ticks or clears the box from an
			' "R" or "WM" reply.
			If Not (Change) Then
				If chkUseRSSIMute_n.Checked = False Then
					ServCommand = "WM00"
					SendIt()
				Else
					ServCommand = "WM01"
					SendIt()
				End If
			End If
		Catch excep As Exception
			Call GetExceptionInfo(excep, "")
			Err.Clear()
		End Try
	End Sub
	
	Private Sub cmdBeacon0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBeacon0.Click
		' The following handlers send fixed two-character "T" commands and have no Try block of
		' their own.
		ServCommand = "T*" 'Beacon 0
		SendIt()
	End Sub
	
	Private Sub cmdBeacon1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBeacon1.Click
		ServCommand = "T@" 'Beacon 1
		SendIt()
	End Sub
	
	Private Sub cmdEOT_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEOT.Click
		ServCommand = "T#" 'EOT
		SendIt()
	End Sub
	
	Private Sub cmdTest_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTest.Click
		ServCommand = "T[" 'Tone Test
		SendIt()
	End Sub
	
	Private Sub chkLowLevelTones_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkLowLevelTones.CheckedChanged
		' Runs on every change of Checked, whether it comes from a click or from code. "T(" is
		' sent when checked and "T)" when cleared.
		If chkLowLevelTones.Checked Then
			ServCommand = "T(" 'Low beacons on
		Else
			ServCommand = "T)" 'Low beacons off
		End If
		SendIt()
	End Sub
	
	Private Sub cmdStopTones_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStopTones.Click
		ServCommand = "T^" 'Stop Tones
		SendIt()
	End Sub
	
	Private Sub lb_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lb.DoubleClick
		' A double-click clears the debug lines added by "d" replies.
		lb.Items.Clear()
	End Sub
End Class
