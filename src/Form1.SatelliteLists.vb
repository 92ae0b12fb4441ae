' Holds the main form's shared state, which covers the serial port, pens, spectrum bitmaps, trace
' buffers and logger and display flags, together with the satellite identification logic.
' read_transponder_lists loads every file in the transponder_lists folder into transponder_list.
' Each file becomes eight columns: four Ku-band and four C-band polarisation groups, each holding
' converted frequencies. It sets total_satellite, and it skips channels whose symbol rate is below
' TextBox78 (Ku) or TextBox77 (C). match_satellite relies on those columns being filled first. It
' maps each transponder(k) position onto the TextBox1 to TextBox2 span, scores every column by
' hits within sensitivity, and reports the best ones through satellite_found and satellite_id.
Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports System.Security.Permissions

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the port name is given, so baud rate and the other settings keep the SerialPort
    ''' defaults until changed; nothing here opens the port.
    ''' </summary>
    Dim mySerialPort As New SerialPort("COM3")
    ''' <summary>
    ''' Each of these arrays has 1001 slots, indices 0 to 1000.
    ''' </summary>
    Dim red(1000) As Integer
    Dim blue(1000) As Integer
    Dim trigger_active As Boolean = False
    Dim alarm As Boolean = False
    Dim alarm_timeout As Boolean = False
    ''' <summary>
    ''' Three rows by four columns of text.
    ''' </summary>
    Dim gps_data(2, 3) As String
    Dim gps_debug As String = ""
    Dim gps_out As Boolean = False

    'Cores
    Dim cor_cinza As New Pen(Color.LightGray)
    Dim cor_vermelho As New Pen(Color.Red)
    Dim cor_laranja As New Pen(Color.Orange)
    Dim cor_amarelo As New Pen(Color.Yellow)
    Dim cor_azul As New Pen(Color.Blue, 1)
    Dim cor_preto As New Pen(Color.Black)
    Dim cor_verde As New Pen(Color.Green, 1)
    Dim cor_verde_escuro As New Pen(Color.DarkGreen)
    Dim cor_azul_claro As New Pen(Color.Blue)
    Dim cinza_escuro As New Pen(Color.FromArgb(75, 75, 75))
    Dim cyan As New Pen(Color.Cyan)
    ''' <summary>
    ''' Components of 250 rather than 255 keep these trigger pens distinct from Color.Red and
    ''' Color.Blue.
    ''' </summary>
    Dim cor_trigger_red As New Pen(Color.FromArgb(250, 0, 0))
    Dim cor_trigger_blue As New Pen(Color.FromArgb(0, 0, 250))

    ''' <summary>
    ''' 256 entries, one for each value from 0 to 255.
    ''' </summary>
    Dim colormap(255) As Color

    'bmp From PowerSpectrumCPU
    '-------------------------------------------------------------------------------------
    Dim bmp As New Bitmap(1000, 500)
    Dim bmp2 As New Bitmap(1000, 100)
    Dim bmp3 As New Bitmap(1000, 500)
    Dim bmp4 As New Bitmap(1000, 200)

    Dim marker As Single = 0
    ''' <summary>
    ''' marker starts at 0 and marker1 at 1000, the two ends of the 1000-pixel bitmap width.
    ''' </summary>
    Dim marker1 As Single = 1000


    Dim old_marker As Single = 0

    ''' <summary>
    ''' Ten slots, 0 to 9; swr_count is a Byte, so it cannot go past 255.
    ''' </summary>
    Dim swr_marker(9) As Integer
    Dim swr_count As Byte = 0


    '-------------------------------------------------------------------------------------
    Dim trace7(1000, 2) As Single
    Dim avg As Integer = 1
    'trace para cada window
    Dim trace As Byte = 1


    Dim export_trace As Boolean = False
    Dim reset_trace As Boolean = True
    '-------------------------------------------------------------------------------------

    'Transponder array
    'esta var vai contar o número de vezes que a frequencia do transponder
    'aparece no espectro
    Dim transponder(1000) As Integer
    'esta variavel guarda o numero total de medidas
    Dim trans_count As Integer = 0
    Dim save_transponder As Boolean = False

    ''' <summary>
    ''' Column layout per satellite list: row 0 is the display name, row 1 the row index, rows
    ''' 2..150 frequencies; 8 columns per file, so 125 files fill columns 0 to 999.
    ''' </summary>
    Dim transponder_list(150, 1000) As String
    ''' <summary>
    ''' Built by match_satellite: either one line per best-scoring column or "No satellite match".
    ''' </summary>
    Dim satellite_found As String = ""
    ''' <summary>
    ''' Match tolerance used by match_satellite: with 1, a computed position of 1550 hits list
    ''' entries from 1549 to 1551 inclusive.
    ''' </summary>
    Dim sensitivity As Integer = 1


    ''' <summary>
    ''' Set by read_transponder_lists to eight times the number of files read.
    ''' </summary>
    Dim total_satellite As Integer = 0
    ''' <summary>
    ''' -1 when nothing matched; otherwise the highest column index that tied for the best score.
    ''' </summary>
    Dim satellite_id As Integer = -1

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Walks adapters in the order GetAllNetworkInterfaces gives them and stops at the first with a
    ''' non-empty physical address, returned as hex digits without separators; if none has one, the
    ''' result stays "Error".
    ''' </summary>
    Public Function getmac() As String

        Dim savelistentries As String = "Error"
        Dim address2 As String = ""

        For Each adapter As System.Net.NetworkInformation.NetworkInterface In
            System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
            address2 = adapter.GetPhysicalAddress().ToString
            If Not address2 = "" Then
                savelistentries = address2
                Debug.Print(savelistentries)
                Exit For
            End If
        Next adapter

        Return savelistentries

    End Function

    Public Sub frequency_input()
        Form5.Show()
    End Sub

    ''' <summary>
    ''' If trans_count is 0, the outer loop does nothing, every score stays 0, and the result is "No
    ''' satellite match".
    ''' </summary>
    Public Sub match_satellite()

        Dim list(1000) As Single
        Dim max As Integer = 0
        Dim max2 As Integer = 0
        Dim satval As Integer = 0
        Dim k, pos As Integer


        'criar lista com valores deslocados de + e - sensitividade 
        For k = 0 To trans_count - 1

            ' Turns transponder(k), a position from 0 to 1000, into a frequency between TextBox1
            ' and TextBox2, then floors it: with 950 and 2150, position 500 gives Int(950 +
            ' 500*1200/1000) = 1550.
            pos = Int(Val(TextBox1.Text) + transponder(k) * (Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000)

            ' Runs to total_satellite inclusive, one column past the last one
            ' read_transponder_lists fills.
            For j As Integer = 0 To total_satellite
                ' Row 1 of each column holds that column's next free row as text, so this walks
                ' the frequency rows from row 2 up to the last one filled.
                For z As Double = 2 To Val(transponder_list(1, j)) - 1
                    ' One position can hit several rows of the same column, and each hit adds 1 to
                    ' that column's score.
                    If Val(transponder_list(z, j)) - sensitivity <= pos And pos <= Val(transponder_list(z, j)) + sensitivity Then list(j) = list(j) + 1
                Next
            Next

        Next

        ' Ties are all kept: every column whose score equals this maximum is appended below.
        max = list.Max
        satval = 0
        satellite_found = ""

        If max > 0 Then
            For k = 0 To total_satellite - 1
                If list(k) = max Then
                    satellite_id = k
                    ' The percentage is max over trans_count, so 6 hits from 8 measurements shows
                    ' 75%; each entry starts with a newline, including the first.
                    satellite_found = satellite_found & vbNewLine & transponder_list(0, k) & " - " & Format((max / trans_count) * 100, "##") & "%"
                End If
            Next

        Else
            satellite_id = -1
            satellite_found = "No satellite match"


        End If


    End Sub


    ''' <summary>
    ''' Takes every file in the folder regardless of extension, in GetFiles order. Each file needs a
    ''' [SATTYPE] line followed by the orbital position and name lines, then a [DVB] line followed
    ''' by a channel count and that many channel lines.
    ''' </summary>
    Public Sub read_transponder_lists()
        'ler todos os arquivos que tem aqui
        Dim files As IO.DirectoryInfo
        files = New IO.DirectoryInfo(Application.StartupPath & "\transponder_lists\")
        Dim filesselected As IO.FileInfo() = files.GetFiles()
        Dim afile As IO.FileInfo
        Dim transponder_count(1000) As Integer
        Dim temp As String = ""
        Dim start_s As Integer = 0
        Dim numero_canais As Integer = 0
        '-------------------------------------------
        Dim k1, k2, k3, k4, k5, k6, k7, k8 As Integer
        Dim count4 As Integer = 0
        '---------------------------------------------------
        Dim channel_fields As String = ""
        Dim orbital_position As Single = 0

        Dim dir_code As String = ""


        Dim ku_min_symbol_rate As Integer = Val(TextBox78.Text)
        Dim c_min_symbol_rate As Integer = Val(TextBox77.Text)


        For Each afile In filesselected

            Dim objReader As New IO.StreamReader(Application.StartupPath & "\transponder_lists\" & afile.Name)

            ' Reads until the section header, or to the end of a file that has none; the line right
            ' after it must carry the orbital position.
            Do While (temp <> "[SATTYPE]") And Not objReader.EndOfStream
                ' On the second and later files, temp still holds the previous file's last line
                ' when this loop starts.
                temp = objReader.ReadLine()
            Loop

            temp = objReader.ReadLine()
            ' Position is in tenths of a degree after a two-character prefix.
            orbital_position = Val(Mid(temp, 3))

            ' 192 gives "(19.2E) - ", and 3300 gives 360 - 330, which is "(30.0W) - "; the comma
            ' is replaced so the decimal separator is a dot in any locale.
            If orbital_position < 1800 Then
                dir_code = "(" & Replace(Trim(Format(orbital_position / 10, ".0")), ",", ".") & "E) - "
            Else
                dir_code = "(" & Replace(Trim(Format(360 - (orbital_position / 10), ".0")), ",", ".") & "W) - "
            End If

            ' The name line, minus its first two characters, prefixes all eight column names.
            temp = Mid(objReader.ReadLine(), 3)

            'Colocar MEIO nome do satelite
            transponder_list(0, start_s + 0) = temp & dir_code & " VL - Ku Band"
            transponder_list(0, start_s + 1) = temp & dir_code & " HL - Ku Band"
            transponder_list(0, start_s + 2) = temp & dir_code & " VH - Ku Band"
            transponder_list(0, start_s + 3) = temp & dir_code & " HH - Ku Band"

            transponder_list(0, start_s + 4) = temp & dir_code & " V - C Band"
            transponder_list(0, start_s + 5) = temp & dir_code & " H - C Band"
            transponder_list(0, start_s + 6) = temp & dir_code & " R - C Band"
            transponder_list(0, start_s + 7) = temp & dir_code & " L - C Band"

            Do While (temp <> "[DVB]") And Not objReader.EndOfStream
                temp = objReader.ReadLine()
            Loop

            ' The count line also drops two leading characters; exactly this many following lines
            ' are read as channels.
            numero_canais = Val(Mid(objReader.ReadLine(), 3))

            'arrumar coluna 1
            k1 = 2
            k2 = 2
            k3 = 2
            k4 = 2
            k5 = 2
            k6 = 2
            k7 = 2
            k8 = 2

            ' A channel line such as "1=11727,V,27500" has frequency, polarisation and symbol rate
            ' after "=". Val stops at the first comma, giving 11727, and channel_fields past its
            ' own comma gives the symbol rate 27500.
            For j As Integer = 1 To numero_canais

                temp = objReader.ReadLine()
                'Especifica o satelite para o output

                channel_fields = Mid(temp, InStr(temp, ",") + 1)

                'row 0 tem que ser o satelite
                'row number is transponder number
                If Val(Mid(temp, InStr(temp, "=") + 1)) > 10700 Then
                    '----------------------------------------------------------------------------------------------------

                    'ku band aqui

                    'ku low band V
                    If Val(Mid(channel_fields, InStr(channel_fields, ",") + 1)) >= ku_min_symbol_rate Then

                        ' Above 10700 counts as Ku: below 11700 the stored value is frequency
                        ' minus 9750, otherwise minus 10600, so 11727 V becomes 1127 in column
                        ' start_s+2. Polarisation is any ",V," or ",H," in the line, and V is
                        ' tested first.
                        If (InStr(temp, ",V,") > 0) And (Val(Mid(temp, InStr(temp, "=") + 1)) < 11700) Then


                            ' Str$ puts a leading space before positive numbers, which Val ignores
                            ' when match_satellite reads them back.
                            transponder_list(k1, start_s + 0) = Str$(Val(Mid(temp, InStr(temp, "=") + 1)) - 9750)
                            k1 = k1 + 1

                        Else
                            'ku low band v H -----------------------------------------------------------
                            If (InStr(temp, ",H,") > 0) And (Val(Mid(temp, InStr(temp, "=") + 1)) < 11700) Then

                                transponder_list(k2, start_s + 1) = Str$(Val(Mid(temp, InStr(temp, "=") + 1)) - 9750)

                                k2 = k2 + 1


                            Else

                                'ku hi bang V ------
                                If (InStr(temp, ",V,") > 0) And (Val(Mid(temp, InStr(temp, "=") + 1)) >= 11700) Then

                                    transponder_list(k3, start_s + 2) = Str$(Val(Mid(temp, InStr(temp, "=") + 1)) - 10600)

                                    k3 = k3 + 1

                                Else

                                    ' ku hi bang H ------
                                    If (InStr(temp, ",H,") > 0) And (Val(Mid(temp, InStr(temp, "=") + 1)) >= 11700) Then

                                        transponder_list(k4, start_s + 3) = Str$(Val(Mid(temp, InStr(temp, "=") + 1)) - 10600)

                                        k4 = k4 + 1


                                    End If
                                End If

                            End If
                        End If


                    End If
                    '---------------------------------------------------------

                Else
                    'C band aqui

                    'v -----------------------------------------------------------
                    If Val(Mid(channel_fields, InStr(channel_fields, ",") + 1)) >= c_min_symbol_rate Then

                        ' C band is everything up to 10700, stored as the distance from 5150, so
                        ' 3900 gives 1250. The < 11700 tests below always hold here, and a line
                        ' with none of V, H, R or L is dropped.
                        If (InStr(temp, ",V,") > 0) Then

                            transponder_list(k5, start_s + 4) = Str$(Math.Abs(5150 - Val(Mid(temp, InStr(temp, "=") + 1))))

                            k5 = k5 + 1

                        Else
                            'h -----------------------------------------------------------
                            If (InStr(temp, ",H,") > 0) And (Val(Mid(temp, InStr(temp, "=") + 1)) < 11700) Then

                                transponder_list(k6, start_s + 5) = Str$(Math.Abs(5150 - Val(Mid(temp, InStr(temp, "=") + 1))))

                                k6 = k6 + 1


                            Else

                                'R -----------------------------------------------------------
                                If (InStr(temp, ",R,") > 0) And (Val(Mid(temp, InStr(temp, "=") + 1)) < 11700) Then

                                    transponder_list(k7, start_s + 6) = Str$(Math.Abs(5150 - Val(Mid(temp, InStr(temp, "=") + 1))))

                                    k7 = k7 + 1

                                Else

                                    'L -----------------------------------------------------------
                                    If (InStr(temp, ",L,") > 0) And (Val(Mid(temp, InStr(temp, "=") + 1)) < 11700) Then

                                        transponder_list(k8, start_s + 7) = Str$(Math.Abs(5150 - Val(Mid(temp, InStr(temp, "=") + 1))))

                                        k8 = k8 + 1

                                    End If

                                End If

                            End If
                        End If
                    End If
                    '---------------------------------------------------------
                End If

            Next

            ' Each counter started at 2, so it ends at 2 plus the frequencies stored. Row bound
            ' 150 allows at most 149 per column before the index goes out of range.
            transponder_list(1, start_s + 0) = Str$(k1)
            transponder_list(1, start_s + 1) = Str$(k2)
            transponder_list(1, start_s + 2) = Str$(k3)
            transponder_list(1, start_s + 3) = Str$(k4)
            transponder_list(1, start_s + 4) = Str$(k5)
            transponder_list(1, start_s + 5) = Str$(k6)
            transponder_list(1, start_s + 6) = Str$(k7)
            transponder_list(1, start_s + 7) = Str$(k8)

            ' The next file's eight columns start right after this file's.
            start_s = start_s + 8

            objReader.Close()
        Next
        total_satellite = start_s

    End Sub



    '----------------------------------------------------------------------------------------------------------------
    Dim d(4000, 7) As Single
    Dim error_map_data(4000, 100) As Single
    ''' <summary>
    ''' 4001 by 501 Singles, about 8 MB at 4 bytes each.
    ''' </summary>
    Dim w(4000, 500) As Single

    Dim waterfall_row As Integer = 0

    Dim freq_corrector As Integer = 1
    Dim calibration As Single = 0
    Dim first_time As Boolean = False
    '------------------------------------------------------------------------------------------------------------------

    'Start - Stop
    '-------------------------------------------
    Dim logger_record As Boolean = False
    Dim logger_play As Boolean = False
    Dim logger_stop As Boolean = False

    Dim log_marker1 As Boolean = False


    Dim LOG_Filename As String = ""
    Dim LogFileToSaveAs As String = ""
    '-------------------------------------------


    Dim save_spectrum As Boolean = False
    Dim load_spectrum As Boolean = False
    Dim save_trace As Byte = 0

    Dim del_spectrum As Boolean = True

    Dim waterfall_full_screen As Boolean = False

    Dim center As Boolean = False

    Dim center2 As Boolean = False

    ''' <summary>
    ''' Default display range runs from 5 down to -90, a span of 95.
    ''' </summary>
    Dim dbmax As Single = 5
    Dim dbmin As Single = -90

    'auto
    Dim auto_dbmax As Single = 0
    Dim auto_dbmin As Single = 255



    'Marker delta frequency
    Dim f_max As Single = 0

    Dim mouse_x_up As Integer = 0
    Dim mouse_y_up As Integer = -1
    Dim mouse_x_down As Integer = 0
    Dim mouse_y_down As Integer = -1

    'Array de memorias
    Dim presets(255, 4) As String

End Class
