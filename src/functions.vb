''' <summary>
''' Moves values between WinForms controls (combo boxes, check boxes, numeric up-downs, text boxes)
''' and numeric variables, and checks numeric ranges. Out-of-range or unreadable values become a
''' fallback instead of an error: index 0, the control's Minimum, "0" or a return value of 0. Every
''' helper catches its own exceptions and passes them to GetExceptionInfo, which writes a daily log
''' entry through AddToLocalLog, echoes it to the console and raises the error count shown in
''' MDIParent1's title. Copy3to4 and Copy4to3 first pack one form's grid into its arrays, then clear
''' and copy all 256 channel entries into the other product's arrays.
''' </summary>
Module functions

    Public Sub CBORange(ByVal CBO As ComboBox, ByVal Value As Integer)
        Try
            ' Value 0 always passes, and so does any other index up to Count - 1 except -1. With 5
            ' items, 4 selects item 4, while 5 or -1 falls back to index 0.
            If (Value = 0 Or Value <= CBO.Items.Count - 1) And Not Value = -1 Then
                CBO.SelectedIndex = Value
            Else
                CBO.SelectedIndex = 0
            End If
        Catch ex As Exception
            GetExceptionInfo(ex)
            Err.Clear()
        End Try
    End Sub
    'Get Lists from Combo boxes
    Public Function FromCBOByte(ByVal CBO As ComboBox) As Byte
        Try
            ' The 0 is assigned first, so it is still returned when nothing is selected or when an
            ' index above 255 overflows the Byte and is caught.
            FromCBOByte = 0
            If Not CBO.SelectedIndex = -1 Then FromCBOByte = CBO.SelectedIndex
        Catch ex As Exception
            GetExceptionInfo(ex)
            Err.Clear()
        End Try
    End Function
    Public Function FromCBOInt(ByVal CBO As ComboBox) As UShort
        Try
            ' Same as FromCBOByte, but the UShort result holds indexes up to 65535.
            FromCBOInt = 0
            If Not CBO.SelectedIndex = -1 Then FromCBOInt = CBO.SelectedIndex
        Catch ex As Exception
            GetExceptionInfo(ex)
            Err.Clear()
        End Try
    End Function
    'Copy check box from value
    Public Sub CBSet(ByVal CB As CheckBox, ByVal Value As Object)
        Try
            ' CBool accepts Boolean values, numbers (nonzero is True) and strings such as "True".
            ' Any other string throws, and the check box keeps its state.
            If CBool(Value) Then
                CB.Checked = True
            Else
                CB.Checked = False
            End If
        Catch ex As Exception
            GetExceptionInfo(ex)
            Err.Clear()
        End Try
    End Sub
    'Copy check boxes to values
    Public Function CBGetByte(ByVal CB As CheckBox) As Byte
        Try
            ' Returns 1 for checked and 0 otherwise, for storing check boxes in numeric fields.
            CBGetByte = 0
            If CB.Checked Then CBGetByte = 1
        Catch ex As Exception
            GetExceptionInfo(ex)
            Err.Clear()
        End Try
    End Function
    Public Function CBGetInt(ByVal CB As CheckBox) As Integer
        Try
            CBGetInt = 0
            If CB.Checked Then CBGetInt = 1
        Catch ex As Exception
            GetExceptionInfo(ex)
            Err.Clear()
        End Try
    End Function

    Public Sub UDSetByte(ByVal UD As NumericUpDown, ByVal Value As Byte)
        Try
            ' The control's Decimal bounds are converted to Integer for InRange, and the bounds
            ' are inclusive. With Minimum 1 and Maximum 10, a Value of 20 shows 1.
            If InRange(Value, UD.Minimum, UD.Maximum) Then
                UD.Value = Value
            Else
                UD.Value = UD.Minimum
            End If
        Catch ex As Exception
            GetExceptionInfo(ex)
            Err.Clear()
        End Try
    End Sub
    Public Sub UDSetInt(ByVal UD As NumericUpDown, ByVal Value As UInteger)
        Try
            ' The UInteger value goes through InRange's Integer parameters. UDSetUInt below
            ' compares as UInteger instead.
            If InRange(Value, UD.Minimum, UD.Maximum) Then
                UD.Value = Value
            Else
                UD.Value = UD.Minimum
            End If
        Catch Excep As Exception
            GetExceptionInfo(Excep)
            Err.Clear()
        End Try
    End Sub
    Public Sub UDSetUInt(ByVal UD As NumericUpDown, ByVal Value As UInteger)
        Try
            ' Converting the bounds to UInteger throws if Minimum is negative. The exception is
            ' logged and the control is left unchanged.
            If InRangeUint(Value, UD.Minimum, UD.Maximum) Then
                UD.Value = Value
            Else
                UD.Value = UD.Minimum
            End If
        Catch Excep As Exception
            GetExceptionInfo(Excep)
            Err.Clear()
        End Try
    End Sub
    Public Sub UDSetDec(ByVal UD As NumericUpDown, ByVal Value As Decimal)
        Try
            ' Decimal comparison needs no conversion, so fractional bounds and values are compared
            ' exactly.
            If InRangeDec(Value, UD.Minimum, UD.Maximum) Then
                UD.Value = Value
            Else
                UD.Value = UD.Minimum
            End If
        Catch Excep As Exception
            GetExceptionInfo(Excep)
            Err.Clear()
        End Try
    End Sub

    Public Function UDGetByte(ByVal UD As NumericUpDown) As Byte
        Try
            ' The absolute value is converted to Byte, so -3 gives 3. Fractions are rounded, and
            ' anything above 255 overflows, leaving the default 0.
            UDGetByte = Math.Abs(UD.Value)
        Catch Excep As Exception
            GetExceptionInfo(Excep)
            Err.Clear()
        End Try
    End Function
    Public Function UDGetUShort(ByVal UD As NumericUpDown) As UInt16
        Try
            ' Negative values or values above 65535 overflow the UInt16, and the function returns
            ' 0.
            UDGetUShort = UD.Value
        Catch Excep As Exception
            GetExceptionInfo(Excep)
            Err.Clear()
        End Try
    End Function
    Public Function UDGetUInt(ByVal UD As NumericUpDown) As UInteger
        Try
            UDGetUInt = UD.Value
        Catch Excep As Exception
            GetExceptionInfo(Excep)
            Err.Clear()
        End Try
    End Function
    Public Function UDGetDec(ByVal UD As NumericUpDown) As Decimal
        Try
            UDGetDec = UD.Value
        Catch Excep As Exception
            GetExceptionInfo(Excep)
            Err.Clear()
        End Try
    End Function
    'Copy values to textboxes
    Public Sub SetTextByte(ByVal Box As TextBox, ByVal Value As Integer)
        Try
            If Value < 256 Then
                ' Str puts a leading space before non-negative numbers, so 42 shows as " 42".
                ' Values of 256 or more show "0".
                Box.Text = Str(Value)
            Else
                Box.Text = "0"
            End If
        Catch ex As Exception
            GetExceptionInfo(ex)
            Err.Clear()
        End Try
    End Sub
    Public Sub SetHEXTextByte(ByVal Box As TextBox, ByVal Value As Integer)
        Try
            If Value < 256 Then
                ' Hex output is padded and cut to two digits, so 10 becomes "A", then "00A", then
                ' "0A".
                Box.Text = Right("00" & Hex(Value), 2)
            Else
                Box.Text = "00"
            End If
        Catch ex As Exception
            GetExceptionInfo(ex)
            Err.Clear()
        End Try

    End Sub
    Public Sub SetTextInt(ByVal Box As TextBox, ByVal Value As UInteger)
        Try
            Box.Text = Str(Value)
        Catch ex As Exception
            GetExceptionInfo(ex)
            Err.Clear()
        End Try
    End Sub
    'Copy textboxes to values
    Public Function GetTextByte(ByVal Box As TextBox) As Byte
        Try
            Dim Temp As Integer
            ' The "0" prefix makes an empty box read as 0, so "12" is read as "012", which is 12.
            ' Text that is not a number throws and the result stays 0. A leading minus sign also
            ' fails, because "0-5" is not a number.
            Temp = CInt("0" & Trim(Box.Text))
            GetTextByte = 0
            ' Values of 256 or more give 0 rather than wrapping.
            If Temp < 256 Then GetTextByte = Temp
        Catch ex As Exception
            GetExceptionInfo(ex)
            Err.Clear()
        End Try
    End Function
    Public Function GetHEXTextByte(ByVal Box As TextBox) As Byte
        Try
            Dim Temp As Integer
            ' Parses the text as base 16, so "ff" becomes "0ff", which is 255. "100" is 256, so it
            ' gives 0.
            Temp = Convert.ToInt32("0" & Trim(Box.Text), 16)
            GetHEXTextByte = 0
            If Temp < 256 Then GetHEXTextByte = Temp
        Catch ex As Exception
            GetExceptionInfo(ex)
            Err.Clear()
        End Try
    End Function
    Public Function GetTextInt(ByVal Box As TextBox) As UInt16
        Try
            ' Only the low 16 bits are kept, so 70000 gives 4464 (70000 - 65536).
            GetTextInt = CUInt("0" & Trim(Box.Text)) And 65535
        Catch ex As Exception
            GetExceptionInfo(ex)
            Err.Clear()
        End Try
    End Function
    Public Function InRange(ByVal value As Integer, ByVal Min As Integer, ByVal Max As Integer) As Boolean
        ' The Boolean result is set from 0 or 1, which convert to False and True. Both bounds are
        ' inclusive.
        InRange = False
        Try
            If value < Min OrElse value > Max Then
                InRange = 0
            Else
                InRange = 1
            End If
        Catch ex As Exception
            GetExceptionInfo(ex)
            Err.Clear()
        End Try
    End Function
    Public Function InRangeDec(ByVal value As Decimal, ByVal Min As Decimal, ByVal Max As Decimal) As Boolean
        InRangeDec = False
        Try
            If value < Min OrElse value > Max Then
                InRangeDec = 0
            Else
                InRangeDec = 1
            End If
        Catch ex As Exception
            GetExceptionInfo(ex)
            Err.Clear()
        End Try
    End Function
    Public Function InRangeUint(ByVal value As UInteger, ByVal Min As UInteger, ByVal Max As UInteger) As Boolean
        InRangeUint = False
        Try
            If value < Min OrElse value > Max Then
                InRangeUint = 0
            Else
                InRangeUint = 1
            End If
        Catch ex As Exception
            GetExceptionInfo(ex)
            Err.Clear()
        End Try
    End Function
    ''' <summary>
    ''' Builds one text entry from the exception type, its HRESULT, its message and stack trace, any
    ''' source line numbers and the optional Info text. It then logs the entry and counts the error.
    ''' Its own failures are swallowed, so the callers' Catch blocks cannot throw again.
    ''' </summary>
    Public Sub GetExceptionInfo(ByVal ex As Exception, Optional ByVal Info As String = "")

        Try

            ' The HRESULT is written as eight hex digits after "0x".
            Dim hr As Integer = Runtime.InteropServices.Marshal.GetHRForException(ex)
            Dim strError As String
            strError = ex.GetType().ToString & "(0x" & hr.ToString("X8") & "): " & ex.Message & Environment.NewLine & ex.StackTrace & Environment.NewLine

            Dim st As New Diagnostics.StackTrace(ex, True)
            Dim frame As Diagnostics.StackFrame
            For Each frame In st.GetFrames
                If frame.GetFileLineNumber > 0 Then
                    strError = strError & "Line:" & frame.GetFileLineNumber & " Filename: " & System.IO.Path.GetFileName(frame.GetFileName) & Environment.NewLine
                End If

            Next
            ' One entry per error, written whether or not any frame had a line number.
            If Not Info = "" Then strError = strError & " Info-" & Info
            AddToLocalLog("GetExceptionInfo Error Line: " & strError)
            Console.WriteLine("GetExceptionInfo Error Line: " & strError)
        Catch
            Err.Clear()
        End Try

        ' The count and the title are updated outside the Try, so they still change when building
        ' or writing the entry fails.
        ErrorCount = ErrorCount + 1
        MDIParent1.Text = "Key Programmer - Error Count-" & ErrorCount
    End Sub
    Public Sub AddToLocalLog(ByRef LogStr As String)
        Dim localLogFile As String
        Dim FileNo As Integer
        ' One file is kept per day, named from the day, month and two-digit year, in a "Key
        ' Programmer" folder under appData. If that folder is missing, FileOpen throws and the
        ' entry is silently dropped.
        localLogFile = appData & "\Key Programmer\Log-" & Format(Today, "ddMMyy") & ".txt"
        Try
            ' Open file.
            FileNo = FreeFile()
            FileOpen(FileNo, localLogFile, OpenMode.Append)

            ' PrintLine ends the line itself, so Chr(&HD) adds one more carriage return to each
            ' entry.
            PrintLine(FileNo, DateString & " " & TimeString & " " & LogStr & Chr(&HD))
            FileClose(FileNo)
        Catch
            Err.Clear()
        End Try
    End Sub
    Public Sub Copy3to4()
        Try
            ' Packing takes the channels from the grid into PMRChannels3 and PMRDisplay3.
            frmProgKM3000.PackEE3()
            ' Clears all 256 KM4000 channel entries and their display names before copying.
            For I As Integer = 0 To 255
                PMRChannels(I).TXFreq = 0
                PMRChannels(I).RXFreq = 0
                PMRChannels(I).Feature1 = 0
                PMRChannels(I).Feature2 = 0
                PMRChannels(I).TXTone = 0
                PMRChannels(I).RXTone = 0
                Dial4000(I).DISPLAY = ""
            Next

            ' Copies each field one by one from the KM3000 arrays into the KM4000 arrays.
            For I As Integer = 0 To 255
                PMRChannels(I).TXFreq = PMRChannels3(I).TXFreq
                PMRChannels(I).RXFreq = PMRChannels3(I).RXFreq
                PMRChannels(I).Feature1 = PMRChannels3(I).Feature1
                PMRChannels(I).Feature2 = PMRChannels3(I).Feature2
                PMRChannels(I).TXTone = PMRChannels3(I).TXTone
                PMRChannels(I).RXTone = PMRChannels3(I).RXTone
                Dial4000(I).DISPLAY = PMRDisplay3(I)
            Next
            ' Rebuilds the KM4000 grid from the arrays just filled.
            frmProgKM4000.flPMRLoad()
        Catch ex As Exception
            GetExceptionInfo(ex)
            Err.Clear()
        End Try
    End Sub
    Public Sub Copy4to3()
        Try
            ' Packing takes the channels from the grid into PMRChannels and Dial4000, and the
            ' KM3000 grid is reset, since UnCalculatePMR below writes in-use channels only.
            frmProgKM4000.PackEE42()
            frmProgKM3000.flpmrset()
            For I As Integer = 0 To 255
                PMRChannels3(I).TXFreq = 0
                PMRChannels3(I).RXFreq = 0
                PMRChannels3(I).Feature1 = 0
                PMRChannels3(I).Feature2 = 0
                PMRChannels3(I).TXTone = 0
                PMRChannels3(I).RXTone = 0
                PMRDisplay3(I) = ""
            Next

            ' Each channel is fully copied before UnCalculatePMR runs for it, so that call sees
            ' the new values.
            For I As Integer = 0 To 255
                PMRChannels3(I).TXFreq = PMRChannels(I).TXFreq
                PMRChannels3(I).RXFreq = PMRChannels(I).RXFreq
                PMRChannels3(I).Feature1 = PMRChannels(I).Feature1
                PMRChannels3(I).Feature2 = PMRChannels(I).Feature2
                PMRChannels3(I).TXTone = PMRChannels(I).TXTone
                PMRChannels3(I).RXTone = PMRChannels(I).RXTone
                PMRDisplay3(I) = Dial4000(I).DISPLAY
                frmProgKM3000.UnCalculatePMR(I)
            Next
        Catch ex As Exception
            GetExceptionInfo(ex)
            Err.Clear()
        End Try
    End Sub
End Module
