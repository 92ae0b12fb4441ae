' Runs when the main form loads. It lets start-up continue only with a valid activation code kept
' in the current user's registry key, then restores the form from stored settings. Form1_Load
' walks the network adapters and encodes each physical address into a system code, using a hex
' substitution table and a repeated key. It then decodes the stored activation code with a second
' key into an address, an expiry year and an expiry month, and checks a trailing checksum. If no
' code is stored, the user registers one; if the code is invalid or expired, the stored code is
' cleared; in each of these cases the process ends with End, and only a match reaches
' load_settings. load_settings fills controls from the registry and from several ini files in the
' working folder, sets frequency limits for the chosen synthesizer model, and builds the bitmaps
' and colour map that the drawing code uses.
Imports System.IO.Ports
Imports System.Threading.Thread
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Math
Imports System.IO
Imports System.Drawing.Image
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Data.OleDb
Imports System.Net.Mail
Imports Microsoft.Win32
Imports System.Net.NetworkInformation
Imports System.Globalization.CultureInfo

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' For each adapter with a non-empty physical address, this computes the system code and checks
    ''' the stored activation code against that address. On the first match it jumps to
    ''' end_selection. Every other outcome ends the process, so load_settings runs only for a
    ''' matching, unexpired code.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        read_transponder_lists()

        Dim mac As String
        Dim mac_pc As String
        Dim activated As Boolean = False

        Dim row As Integer
        Dim column As Integer

        save_trace = 10

        For Each adaptador As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces
            mac = adaptador.GetPhysicalAddress.ToString

            ' Adapters with no physical address give an empty string and are skipped.
            If mac <> "" Then
                mac_pc = mac

                Dim stringToEncode As String = mac_pc ' input

                ' Indices start at 1, so row 0 and column 0 stay unused.
                Dim encode_table(16, 16) As String


                ' Column 1 holds the sixteen hex digits in order, so row r there holds the digit
                ' whose value is r - 1.
                encode_table(1, 1) = "0"
                encode_table(2, 1) = "1"
                encode_table(3, 1) = "2"
                encode_table(4, 1) = "3"
                encode_table(5, 1) = "4"
                encode_table(6, 1) = "5"
                encode_table(7, 1) = "6"
                encode_table(8, 1) = "7"
                encode_table(9, 1) = "8"
                encode_table(10, 1) = "9"
                encode_table(11, 1) = "A"
                encode_table(12, 1) = "B"
                encode_table(13, 1) = "C"
                encode_table(14, 1) = "D"
                encode_table(15, 1) = "E"
                encode_table(16, 1) = "F"

                ' Each new column is the previous one shifted up by one row, with the top entry
                ' wrapping to row 16. Cell (r, c) therefore holds the hex digit of (r - 1 + c - 1)
                ' mod 16, and row 1 doubles as a header with digit c - 1. Example: cell (3, 2)
                ' holds "3".
                For column = 1 To 15
                    For row = 1 To 15
                        encode_table(row, column + 1) = encode_table(row + 1, column)
                    Next
                    encode_table(16, column + 1) = encode_table(1, column)
                Next

                Dim encodedString As String = stringToEncode
                Dim result As String = ""

                Dim key As String = "F625A810BC2F52"

                ' Keep the length of the key above the length of input
                Dim keyBuilder As String = ""
                ' The key is repeated until it is at least as long as the input, so every input
                ' position has a key character; any surplus is ignored.
                While Len(keyBuilder) < Len(encodedString)
                    keyBuilder = keyBuilder & key
                End While

                ' Encoding adds digits mod 16. The row comes from the input digit in column 1 and
                ' the column from the key digit in row 1, and the cell holds their sum. Example:
                ' input 3 with key 2 gives row 4, column 3 and cell "5". A character missing from
                ' the table leaves row or column at its previous value.
                For index = 1 To Len(encodedString)
                    Dim symbolToEncode As String = Mid(encodedString, index, 1)
                    Dim symbolFromKey As String = Mid(keyBuilder, index, 1)

                    For i = 1 To 16
                        If symbolToEncode = encode_table(i, 1) Then
                            row = i
                        End If
                    Next

                    For i = 1 To 16
                        If symbolFromKey = encode_table(1, i) Then
                            column = i
                        End If
                    Next

                    Dim encodedValue As String = encode_table(row, column)
                    result = (result & encodedValue)
                Next

                Dim registered_serial_number As String

                ' GetValue returns Nothing when the value is missing, and Nothing compares equal
                ' to "" below, so a first run takes the registration branch.
                registered_serial_number = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Activation Code", Nothing)

                If registered_serial_number = "" Then

                    ' On the registration path, the address picked in Form4's combo box replaces
                    ' mac_pc and is encoded the same way. The result is the system code shown to
                    ' the user and copied to the clipboard, and whatever is typed into the
                    ' InputBox is stored as the activation code. The process then ends, so the new
                    ' code is only checked on the next start.
                    Form4.ShowDialog()

                    mac_pc = Form4.ComboBox1.Text

                    ' The table is rebuilt with the same contents as above before the chosen
                    ' address is encoded.
                    encode_table(1, 1) = "0"
                    encode_table(2, 1) = "1"
                    encode_table(3, 1) = "2"
                    encode_table(4, 1) = "3"
                    encode_table(5, 1) = "4"
                    encode_table(6, 1) = "5"
                    encode_table(7, 1) = "6"
                    encode_table(8, 1) = "7"
                    encode_table(9, 1) = "8"
                    encode_table(10, 1) = "9"
                    encode_table(11, 1) = "A"
                    encode_table(12, 1) = "B"
                    encode_table(13, 1) = "C"
                    encode_table(14, 1) = "D"
                    encode_table(15, 1) = "E"
                    encode_table(16, 1) = "F"

                    For column = 1 To 15
                        For row = 1 To 15
                            encode_table(row, column + 1) = encode_table(row + 1, column)
                        Next
                        encode_table(16, column + 1) = encode_table(1, column)
                    Next

                    stringToEncode = mac_pc ' input

                    encodedString = stringToEncode
                    result = ""

                    key = "F625A810BC2F52"

                    ' Keep the length of the key above the length of input
                    keyBuilder = ""
                    While Len(keyBuilder) < Len(encodedString)
                        keyBuilder = keyBuilder & key
                    End While

                    For index = 1 To Len(encodedString)
                        Dim symbolToEncode As String = Mid(encodedString, index, 1)
                        Dim symbolFromKey As String = Mid(keyBuilder, index, 1)

                        For i = 1 To 16
                            If symbolToEncode = encode_table(i, 1) Then
                                row = i
                            End If
                        Next

                        For i = 1 To 16
                            If symbolFromKey = encode_table(1, i) Then
                                column = i
                            End If
                        Next

                        Dim encodedValue As String = encode_table(row, column)
                        result = (result & encodedValue)
                    Next

                    Clipboard.SetText(result, TextDataFormat.Text)
                    Dim registered_activation_code As String
                    registered_activation_code = InputBox("Please enter the activation code for serial number: " + result, "")

                    My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Activation Code", registered_activation_code)

                    MsgBox("The software will be terminated now!", 0 + 64)
                    End

                End If

                TextBox63.Text = registered_serial_number

                ' serial_number_read keeps this adapter's encoded address. It is the system code
                ' shown in the error messages and in TextBox62.
                Dim serial_number_read As String = result

                encodedString = ""

                stringToEncode = registered_serial_number ' input

                encodedString = stringToEncode
                result = ""

                ' The stored code is decoded with a different key from the one used for encoding.
                key = "CC58340ABFE910"

                ' Keep the length of the key above the length of input
                keyBuilder = ""
                While Len(keyBuilder) < Len(encodedString)
                    keyBuilder = keyBuilder & key
                End While

                ' Decoding subtracts mod 16. The key digit picks column c, the row whose cell in
                ' that column equals the code digit is found, and column 1 of that row gives (code
                ' digit - key digit) mod 16. Example: code digit 5 with key digit 2 gives 3.
                For index = 1 To Len(encodedString)
                    Dim symbolToEncode As String = Mid(encodedString, index, 1)
                    Dim symbolFromKey As String = Mid(keyBuilder, index, 1)

                    For i = 1 To 16
                        If symbolFromKey = encode_table(1, i) Then
                            column = i
                        End If
                    Next

                    For i = 1 To 16
                        If symbolToEncode = encode_table(i, column) Then
                            row = i
                        End If
                    Next

                    Dim encodedValue As String = encode_table(row, 1)

                    result = (result & encodedValue)

                Next

                ' The decoded text is read as 12 address characters, then a four-digit expiry year
                ' at position 13 and a two-digit month at 17. Characters 19 and 20 of the stored
                ' code are a checksum, checked below.
                Dim code_part_1 As String = Mid(result, 1, 12)
                Dim code_part_2 As String = Mid(result, 13, 4)
                Dim code_part_3 As String = Mid(result, 17, 2)

                ' A mismatch falls through to the next adapter, so the code is accepted if it
                ' names any adapter's address.
                If code_part_1 = mac_pc Then

                    ' The checksum XORs Val of each stored character from 1 to Len - 2, which for
                    ' a 20-character code covers the 18 before the checksum. Val of a single digit
                    ' is its value and of a letter is 0, so the result stays within 0 to 15. Hex
                    ' writes it as one digit, padded to two. Example: digits 1, 2 and 3 among
                    ' letters give "00".
                    Dim byte_generator As Byte = 0

                    byte_generator = Val(Mid(registered_serial_number, 1, 1))

                    For k = 2 To Len(registered_serial_number) - 2
                        byte_generator = byte_generator Xor Val(Mid(registered_serial_number, k, 1))
                    Next

                    Dim byte_generator_decoded As String = Microsoft.VisualBasic.Hex(byte_generator)

                    If Len(byte_generator_decoded) = 1 Then
                        byte_generator_decoded = "0" + byte_generator_decoded
                    End If

                    ' A wrong checksum clears the stored code so the next start asks for a new
                    ' one, then the process ends.
                    If byte_generator_decoded <> Mid(registered_serial_number, 19, 2) Then

                        MsgBox("System code: " + serial_number_read + vbCrLf + "Invalid activation code. Contact support@vendor.example for further information!", vbCritical)
                        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Activation Code", "")
                        End
                    End If

                    If code_part_1 = mac_pc Then

                        ' The string parts are compared as numbers. A year below 2099 that has
                        ' already passed expires the code; otherwise, in the expiry year or later,
                        ' a current month beyond the stored month does. A code with month 06
                        ' therefore runs through June of its year and stops from July.
                        If (Date.Today.Year > code_part_2) And code_part_2 < 2099 Then
                            MsgBox("System code: " + serial_number_read + vbCrLf + "The evaluation period expired. Contact support@vendor.example for further information!", vbCritical)
                            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Activation Code", "")
                            End
                        Else
                            If Date.Today.Month > CDbl(code_part_3) And Date.Today.Year >= CDbl(code_part_2) Then
                                MsgBox("System code: " + serial_number_read + vbCrLf + "The evaluation period expired. Contact support@vendor.example for further information!", vbCritical)
                                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Activation Code", "")
                                End
                            End If
                        End If

                    Else
                        MsgBox("System code: " + serial_number_read + vbCrLf + "Invalid activation code. Contact support@vendor.example for further information!", vbCritical)
                        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Activation Code", "")
                        End
                    End If

                    TextBox62.Text = serial_number_read


                    ' The month names are only for TextBox64; a month outside 01 to 12 leaves the
                    ' name empty.
                    Dim month_code As String = ""

                    If code_part_3 = "01" Then month_code = "january"
                    If code_part_3 = "02" Then month_code = "february"
                    If code_part_3 = "03" Then month_code = "march"
                    If code_part_3 = "04" Then month_code = "abril"
                    If code_part_3 = "05" Then month_code = "may"
                    If code_part_3 = "06" Then month_code = "june"
                    If code_part_3 = "07" Then month_code = "july"
                    If code_part_3 = "08" Then month_code = "august"
                    If code_part_3 = "09" Then month_code = "september"
                    If code_part_3 = "10" Then month_code = "october"
                    If code_part_3 = "11" Then month_code = "november"
                    If code_part_3 = "12" Then month_code = "december"

                    ' A year of 2099 or more is shown as a permanent licence instead of an expiry
                    ' month.
                    If Val(code_part_2) >= 2099 Then
                        TextBox64.Text = "Permanent License"
                    Else
                        TextBox64.Text = month_code + " " + code_part_2
                    End If

                    ' Jumping out of the adapter loop skips the failure prompt below.
                    GoTo end_selection
                End If
            End If
        Next


        ' This is reached only when no adapter's address matched the decoded code. Whatever the
        ' answer, the process ends.
        Dim result_dialog As Integer = MsgBox("No authorized MAC address found. Do you want to erase existing license information?", MsgBoxStyle.YesNo)

        If result_dialog = vbYes Then
            ' User chose Yes.
            ' Erase the existing serial number.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Activation Code", "")
        End If

        End

end_selection:

        ' load_settings runs only on the accepted path.
        load_settings()

    End Sub

    ''' <summary>
    ''' Everything Form1_Load does once the activation check has passed: ports, stored settings,
    ''' drawing surfaces, data files and the generator ranges.
    ''' </summary>
    Public Sub load_settings()

        Button22.BackColor = System.Drawing.Color.Gray
        Button28.BackColor = System.Drawing.Color.Gray
        Button31.BackColor = System.Drawing.Color.Gray
        Button92.BackColor = System.Drawing.Color.Gray


        Dim s() As String
        ' GetPortNames gives an empty array when no ports exist; UBound is then -1 and the loop
        ' adds nothing. The instrument and GPS combo boxes get the same list.
        s = IO.Ports.SerialPort.GetPortNames

        Dim port_index As Integer

        For port_index = 0 To UBound(s)
            ComboBox1.Items.Add(s(port_index))
            ComboBox3.Items.Add(s(port_index))
        Next port_index

        Dim saved_port As String

        saved_port = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Port", Nothing)

        If saved_port <> "" Then
            ComboBox1.Text = saved_port
            ' The port object is created for the saved name but not opened here.
            mySerialPort = New SerialPort(ComboBox1.Text)
        End If

        Dim saved_gps_port As String

        saved_gps_port = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "GPS Port", Nothing)

        If saved_gps_port <> "" Then
            ComboBox3.Text = saved_gps_port
        End If

        TextBox69.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "GPS Latitude", Nothing)
        TextBox70.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "GPS Longitude", Nothing)

        ' Missing coordinates default to zero in the same text format.
        If TextBox69.Text = "" Then
            TextBox69.Text = "000.000000"
        End If

        If TextBox70.Text = "" Then
            TextBox70.Text = "000.000000"
        End If

        TextBox78.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Min. SR for Ku", Nothing)
        TextBox77.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Min. SR for C", Nothing)

        If TextBox78.Text = "" Then
            TextBox78.Text = "15000"
        End If

        If TextBox77.Text = "" Then
            TextBox77.Text = "3000"
        End If

        ' The stored model name sets the combo text, the allowed range min_freq to max_freq in
        ' MHz, the default start and stop in TextBox1 and TextBox2, and freq_corrector. An unknown
        ' or missing name falls through to the same values as the first branch.
        Dim name_vfo_version As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "ADF Version", Nothing)

        If name_vfo_version = "ADF4351" Then
            ComboBox4.Text = "ADF4351 (35MHz-4.4GHz)"

            min_freq = 35

            max_freq = 4400

            TextBox1.Text = "35"
            TextBox2.Text = "4400"

            freq_corrector = 1

        ElseIf name_vfo_version = "LTDZ 35-4400M with ADF4351" Then
            ComboBox4.Text = "LTDZ 35-4400M with ADF4351"

            min_freq = 35
            max_freq = 4400

            ' This board starts at 138 MHz by default although its lower limit is 35 MHz, and it
            ' sets first_time.
            TextBox1.Text = "138"
            TextBox2.Text = "4400"

            freq_corrector = 1

            first_time = True

        ElseIf name_vfo_version = "ADF4351 - NWT Clone" Then

            ' The stored name for this model differs from the text shown in ComboBox4.
            ComboBox4.Text = "D6 JTGP-1033 with ADF4351"

            min_freq = 35
            max_freq = 4400

            TextBox1.Text = "138"
            TextBox2.Text = "4400"

            freq_corrector = 1

            first_time = True

        ElseIf name_vfo_version = "ADF4350" Then
            ComboBox4.Text = "ADF4350 (138MHz-4.4GHz)"

            min_freq = 138
            max_freq = 4400

            TextBox1.Text = "138"
            TextBox2.Text = "4400"

            freq_corrector = 1

        ElseIf name_vfo_version = "MAX2870" Then
            ComboBox4.Text = "MAX2870 (21MHz-6.2GHz)"

            min_freq = 21
            max_freq = 6200

            TextBox1.Text = "21"
            TextBox2.Text = "6200"

            freq_corrector = 1

        ElseIf name_vfo_version = "AD9951" Then

            ComboBox4.Text = "AD9951 (40KHz-160MHz)"

            min_freq = 0.04
            max_freq = 160

            TextBox1.Text = "0.04"
            TextBox2.Text = "160"

            ' freq_corrector is 1 for the ADF and MAX models and 10 for the AD9xxx models. It also
            ' scales the calibration value read from calibration.ini.
            freq_corrector = 10

        ElseIf name_vfo_version = "AD9858" Then
            ComboBox4.Text = "AD9858 (0.1MHz-550MHz)"

            min_freq = 0.1
            max_freq = 550

            TextBox1.Text = "0.1"
            TextBox2.Text = "550"

            freq_corrector = 10

        ElseIf name_vfo_version = "AD9857" Then
            ComboBox4.Text = "AD9857 (0.05MHz-600MHz)"

            min_freq = 0.05
            max_freq = 600

            TextBox1.Text = "0.05"
            TextBox2.Text = "600"

            freq_corrector = 10

        Else


            ComboBox4.Text = "ADF4351 (35MHz-4.4GHz)"

            min_freq = 35

            max_freq = 4400

            TextBox1.Text = "35"
            TextBox2.Text = "4400"

            freq_corrector = 1

        End If

        ' Any value other than "No", including a missing one, turns three decimal places on.
        If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Use 3 decimal places", Nothing) = "No" Then
            CheckBox2.Checked = False
        Else
            CheckBox2.Checked = True
        End If

        preset_buttons()

        ' GetValue returns its third argument when the value is missing, so unset presets read
        ' 138.000 MHz.
        Button73.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Signal Generator Preset 1", "138.000 MHz")
        Button74.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Signal Generator Preset 2", "138.000 MHz")
        Button75.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Signal Generator Preset 3", "138.000 MHz")
        Button76.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Signal Generator Preset 4", "138.000 MHz")
        Button77.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Signal Generator Preset 5", "138.000 MHz")

        Button78.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Signal Generator Preset 6", "138.000 MHz")
        Button79.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Signal Generator Preset 7", "138.000 MHz")
        Button80.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Signal Generator Preset 8", "138.000 MHz")
        Button81.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Signal Generator Preset 9", "138.000 MHz")
        Button82.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Signal Generator Preset 10", "138.000 MHz")

        Button83.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Signal Generator Preset 11", "138.000 MHz")
        Button84.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Signal Generator Preset 12", "138.000 MHz")
        Button85.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Signal Generator Preset 13", "138.000 MHz")
        Button86.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Signal Generator Preset 14", "138.000 MHz")
        Button87.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Signal Generator Preset 15", "138.000 MHz")
        Button88.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Signal Generator Preset 16", "138.000 MHz")

        TextBox71.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Send To", Nothing)
        TextBox72.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "SMTP Server", Nothing)
        TextBox74.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Login", Nothing)
        TextBox73.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Password", Nothing)

        recall_colours()

        ' Transponder names are enabled only by "Yes" and memorised frequencies only by "YES", so
        ' the stored text must match these literals.
        If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Show Transponder Name", Nothing) = "Yes" Then
            CheckBox13.Checked = True
        Else
            CheckBox13.Checked = False
        End If

        If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Memorize Frequency Settings", Nothing) = "YES" Then
            CheckBox15.Checked = True
        Else
            CheckBox15.Checked = False
        End If


        ' Each Graphics object draws onto a bitmap that a picture box displays. Drawing through
        ' grafico, grafico2 and grafico4 therefore changes what PictureBox1, PictureBox2 and
        ' PictureBox10 show.
        grafico = Graphics.FromImage(bmp)
        grafico2 = Graphics.FromImage(bmp2)
        grafico4 = Graphics.FromImage(bmp4)

        PictureBox1.Image = bmp
        PictureBox2.Image = bmp2
        PictureBox10.Image = bmp4

        Dim red As Byte = 0
        Dim green As Byte = 0
        Dim blue As Byte = 0


        ' colormap runs black to blue, blue to cyan, cyan to yellow, yellow to red, then red to
        ' white. Adding 5.1 to a Byte rounds back to a whole number, so each step adds 5: blue is
        ' 0 at y = 0 and 250 at y = 50, ending at 255.
        For y = 0 To 50

            colormap(y) = Color.FromArgb(0, 0, blue)
            blue += 5.1
        Next

        For y = 51 To 100

            colormap(y) = Color.FromArgb(0, green, 255)
            green += 5.1
        Next

        ' green ended at 255. The reset is required because the yellow-to-red band counts green up
        ' from 0, and a further 5.1 would overflow the Byte.
        green = 0
        For y = 101 To 150

            colormap(y) = Color.FromArgb(red, 255, 255 - (red))
            red += 5.1
        Next

        For y = 151 To 200

            colormap(y) = Color.FromArgb(255, 255 - green, 0)

            green += 5.1


        Next

        For y = 201 To 255

            ' The last band raises green and blue together, from 0 at y = 201 to 255 at y = 255.
            colormap(y) = Color.FromArgb(255, (y - 201) / 54 * 255, (y - 201) / 54 * 255)

        Next

        ' The step size is the span divided by ComboBox8's value, with any decimal comma turned
        ' into a dot. Example: 35 to 4400 MHz over 1000 gives 4.365.
        TextBox24.Text = Replace(Format(((Val(TextBox2.Text) - Val(TextBox1.Text))) / Val(ComboBox8.Text), "0.000"), ",", ".")

        ToolTip1.SetToolTip(TextBox1, TextBox1.Text + " MHz")
        ToolTip1.SetToolTip(TextBox2, TextBox2.Text + " MHz")
        ToolTip1.SetToolTip(TextBox25, TextBox25.Text + " MHz")
        ToolTip1.SetToolTip(TextBox26, TextBox26.Text + " MHz")

        read_error_map()

        If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Error Compensation", Nothing) = "YES" Then
            CheckBox18.Checked = True
        Else
            CheckBox18.Checked = False
        End If

        ' Str puts a leading space before a non-negative number, and Trim removes it. A missing
        ' value reads as 0.
        TextBox90.Text = Trim(Str(Val(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Attenuation", "0"))))

        ' The window ini file has a fixed line order: port name, left, top. Then, only when
        ' frequency memory is on and more lines exist, come start, an ignored line, stop, an
        ' ignored line, and the values for ComboBox8, ComboBox5 and TextBox7. Its port name
        ' replaces the registry one in ComboBox1, although mySerialPort was already created from
        ' the registry value.
        If System.IO.File.Exists("WELNEFEN Simple Spectrum Analyser.ini") Then

            Dim objReader As New System.IO.StreamReader("WELNEFEN Simple Spectrum Analyser.ini")

            ComboBox1.Text = objReader.ReadLine()

            Dim x1 As Integer
            x1 = objReader.ReadLine() 'window left position


            Dim y1 As Integer
            ' intpos is built before y1 is read, so Y is assigned again below once the value is
            ' known.
            Dim intpos As New Point With {.X = x1, .Y = y1}
            y1 = objReader.ReadLine() 'window top position

            intpos.Y = y1
            Me.Location = intpos


            Dim dummy As String = ""

            If CheckBox15.Checked = True Then

                If Not objReader.EndOfStream Then

                    TextBox1.Text = objReader.ReadLine
                    update_center_frequency()

                    dummy = objReader.ReadLine()

                    TextBox2.Text = objReader.ReadLine()
                    update_center_frequency()

                    dummy = objReader.ReadLine()

                    ComboBox8.Text = objReader.ReadLine()


                    ComboBox5.Text = objReader.ReadLine()
                    TextBox7.Text = objReader.ReadLine()

                End If
            End If

            objReader.Close()

        End If

        ' The first line is a header and is dropped; every following line becomes a ListBox3
        ' entry.
        If System.IO.File.Exists("Reflectometer VoP.ini") Then
            Dim objReader2 As New System.IO.StreamReader("Reflectometer VoP.ini")
            Dim linea As String = ""

            linea = objReader2.ReadLine()
            linea = objReader2.ReadLine()

            ListBox3.Items.Add(linea)

            Do While Not objReader2.EndOfStream

                linea = objReader2.ReadLine

                ListBox3.Items.Add(linea)

            Loop

            objReader2.Close()
        End If

        If System.IO.File.Exists("presets.ini") Then

            Dim objReader As New System.IO.StreamReader("presets.ini")
            Dim linea As String

            Dim i As Byte = 0

            ' The header line is skipped. Each line is split at its first three semicolons into a
            ' name and three fields, and the fourth field keeps any further semicolons. A line
            ' with fewer than three semicolons, a blank one too, is no preset and is passed over.
            linea = objReader.ReadLine()


            Do While Not objReader.EndOfStream
                'loops until end of file
                linea = objReader.ReadLine
                If UBound(Split(linea, ";")) < 3 Then Continue Do

                presets(i, 0) = Mid(linea, 1, InStr(linea, ";") - 1)
                linea = Mid(linea, InStr(linea, ";") + 1)
                presets(i, 1) = Mid(linea, 1, InStr(linea, ";") - 1)
                linea = Mid(linea, InStr(linea, ";") + 1)
                presets(i, 2) = Mid(linea, 1, InStr(linea, ";") - 1)
                linea = Mid(linea, InStr(linea, ";") + 1)

                presets(i, 3) = linea


                ' i only advances for accepted lines, so each ListBox4 index equals the presets
                ' row that holds that entry.
                ListBox4.Items.Add(presets(i, 0))

                i = i + 1

            Loop


            objReader.Close()

        End If

        If System.IO.File.Exists("calibration.ini") Then

            Dim objReader As New System.IO.StreamReader("calibration.ini")

            ' The stored value is divided by 10 and scaled by freq_corrector: 25 gives 2.5 for an
            ' ADF or MAX model and 25 for an AD9xxx model.
            calibration = Val(objReader.ReadLine) / 10 * freq_corrector

            objReader.Close()

        End If

        TextBox84.BackColor = System.Drawing.Color.LimeGreen

        ' Str returns a string, and multiplying it by n converts it back to a number. Each label
        ' therefore shows the fundamental range times the harmonic number: 35 to 4400 MHz gives 70
        ' to 8800 MHz for the 2nd harmonic.
        Label117.Text = Trim(Str(min_freq)) + " MHz - " + Trim(Str(max_freq)) + " MHz"

        Label118.Text = Trim(Str(min_freq) * 2) + " MHz - " + Trim(Str(max_freq) * 2) + " MHz"
        Label120.Text = Trim(Str(min_freq) * 3) + " MHz - " + Trim(Str(max_freq) * 3) + " MHz"
        Label122.Text = Trim(Str(min_freq) * 4) + " MHz - " + Trim(Str(max_freq) * 4) + " MHz"
        Label124.Text = Trim(Str(min_freq) * 5) + " MHz - " + Trim(Str(max_freq) * 5) + " MHz"

        ' ComboBox7 text outside the five listed choices keeps a factor of 1.
        Dim harmonic_correct As Integer = 1

        If ComboBox7.Text = "Fundamental" Then
            harmonic_correct = 1
        ElseIf ComboBox7.Text = "2nd Harmonic" Then
            harmonic_correct = 2
        ElseIf ComboBox7.Text = "3rd Harmonic" Then
            harmonic_correct = 3
        ElseIf ComboBox7.Text = "4th Harmonic" Then
            harmonic_correct = 4
        ElseIf ComboBox7.Text = "5th Harmonic" Then
            harmonic_correct = 5
        End If

        Label126.Text = "(" + Trim(Str(min_freq) * harmonic_correct) + " MHz - " + Trim(Str(max_freq) * harmonic_correct) + " MHz)"

        ' The scroll bar limits are Integers, so fractional minimums such as 0.04 or 0.1 round to
        ' 0.
        HScrollBar2.Minimum = min_freq
        HScrollBar2.Maximum = max_freq

        update_harmonics_preview()


    End Sub

End Class
