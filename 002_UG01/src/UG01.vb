' Drives a GPIB bus controller from a Windows form: it lists attached instruments, sends commands
' and queries to one address, reads replies, runs command scripts from .gpib files and copies a
' screen image off an instrument. The find, init, write, read and script paths first call FWV,
' which ends the application unless the firmware version reads exactly 1.0. Addresses reach the
' bus through three text boxes, which the found-address labels fill on click, and are checked
' before being stored in the shared address field. During a script run, writecmd passes state back
' to loadscript_Click through the synerrf, resultf and result fields, and loadscript_Click resets
' them when it ends.
Imports System.IO.Ports
Imports System.IO
Public Class UG01
    Inherits System.Windows.Forms.Form


    '    ========initialize global variable==========================================
    Dim portn, portc As String
    ''' <summary>
    ''' Read by updateTextBox, which appends whatever text has arrived on this port.
    ''' </summary>
    Private WithEvents serialPort As New SerialPort
    Public Delegate Sub myDelegate()
    ''' <summary>
    ''' Last validated GPIB address; init and the write and read handlers each overwrite it just
    ''' before their bus call.
    ''' </summary>
    Dim address As Integer
    ''' <summary>
    ''' Set to 1 by writecmd after a query so loadscript_Click writes result to the result file,
    ''' then set back to 0 there.
    ''' </summary>
    Dim resultf As Integer = 0
    ''' <summary>
    ''' Set to 1 by writecmd on a script line it cannot parse; loadscript_Click stops the script
    ''' when it sees it.
    ''' </summary>
    Dim synerrf As Integer = 0
    ''' <summary>
    ''' Reply text of the last script query; "-1" is treated as no instrument answering.
    ''' </summary>
    Dim result As String
    ''' <summary>
    ''' Slots 1 to 14 hold the address labels set by Labelinit; slot 0 stays empty.
    ''' </summary>
    Dim addrLabels(14) As Label
    ''' <summary>
    ''' Addresses decoded by find, one per character of the GfindVB reply, with -1 marking the end
    ''' of the list.
    ''' </summary>
    Dim foundAddresses() As Integer

    ' &&&&&&&&&&&&&&&&&&&&&&&  find Equipment &&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&
    Sub find()
        ' Asks the bus for attached instruments and shows them both as label text and as lines in
        ' the received-data box.
        Dim i, j, k As Integer
        Dim addr, buf As String
        Dim p As String = ""
        FWV()
        ' GfindVB returns one character per address; subtracting 48 turns each character code into
        ' a number, so a character with code 53 gives 5 and one with code 47 gives -1.
        addr = GfindVB()
        i = Len(addr)
        ReDim foundAddresses(0 To i)
        foundAddresses(0) = 1
        For j = 1 To i
            foundAddresses(j) = Asc(addr.Chars(j - 1)) - 48
            ' The first -1 ends the list: k keeps its position and setting j to i stops the loop.
            ' For codes 51, 53, 47 the entries become 3, 5, -1 and k is 3.
            If foundAddresses(j) = -1 Then
                k = j
                j = i
            End If
        Next j
        ' i now points at the terminator, so the display loop below runs to i - 1 and leaves the
        ' -1 out; with no terminator k stays 0 and nothing is listed.
        i = k

        FWV()
        ' Clears the text set in the designer or by the last find, so only found addresses show.
        For j = 1 To 14
            addrLabels(j).Text = vbNullString
        Next j
        ' Only the first entry is tested for the -2 and -1 status values; foundAddresses(0) is
        ' never read.
        If foundAddresses(1) = -2 Then
            ' -2 as the first entry ends the application thread without writing any text to the
            ' display.
            Application.ExitThread()
        ElseIf foundAddresses(1) = -1 Then

            p = "No equipment with GPIB is attached."
        Else
            
            ' Label j shows entry j, so the n-th found address goes to the n-th label.
            For j = 1 To i - 1
                addrLabels(j).Text = CStr(foundAddresses(j))
                buf = "Equipment with GPIB Address : " & CStr(foundAddresses(j)) & "   is attached. " & vbCrLf
                p &= buf

            Next j
        End If

        With txtDataReceived
            ' The box is cleared, so each find replaces earlier output instead of adding to it.
            .Clear()
            .SelectionColor = Color.Black
            .AppendText(p & vbCrLf)
            .ScrollToCaret()
        End With
    End Sub
    ' &&&&&&&&&&&&&&&&&&&&&&  End of find equipment &&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&

    ' &&&&&&&&&&&&&&&&&&&&&&&  initial form load  &&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&
    Private Sub UG01_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs once at load: forces upper-case command entry, resets the shared address, then
        ' fills the label table and lists the attached instruments.
        portc = "No connection!"
        txtDataToSend.CharacterCasing = CharacterCasing.Upper
        txtDataToSend.Text = ""
        address = 0
        gufind.Enabled = True
       
        ' Labelinit must run before find, because find indexes addrLabels.
        Labelinit()
        find()

    End Sub
    ' &&&&&&&&&&&&&&&&&&&&&&&  End of initial  form load  &&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&

    Private Sub gufind_Click(sender As Object, e As EventArgs) Handles gufind.Click
        ' Re-runs the bus scan and redraws the address labels and the received-data box.
        find()
    End Sub
    ' &&&&&&&&&&&&&&&&&&&&&&&  Write command  Proc. &&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&
    Private Sub guwrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles guwrite.Click
        ' Validates the address box, sends the command text with Gwrite and logs it, calling it a
        ' data query when it contains a question mark.
        Dim i, a, b, c, j As Integer

        FWV()
        Dim queryf As Integer = 0

        If AddressNumber.Text = "" Then
            MsgBox("Input address is invalid!", , "QUAVOVO ELECTRONICS CORP - UG01")
            Exit Sub
        End If

        i = Len(AddressNumber.Text)

        ' An empty box is refused above and anything longer than two characters here, before any
        ' character check.
        If i > 2 Then
            MsgBox("Input address is invalid!", , "QUAVOVO ELECTRONICS CORP - UG01")
            Exit Sub
        End If

        ' A single character must have a code from 49 to 57, so 0 on its own is refused.
        If i = 1 Then
            a = Asc(Strings.Left(AddressNumber.Text, 1))

            If (a > 57 Or a < 49) Then
                MsgBox("Input address is invalid!", , "QUAVOVO ELECTRONICS CORP - UG01")
                Exit Sub
            End If
        End If

        If i = 2 Then
            a = Asc(Strings.Left(AddressNumber.Text, 1))
            b = Asc(Strings.Mid(AddressNumber.Text, 2, 1))

            If (a > 57 Or a < 48) Then
                MsgBox("Input address is invalid!", , "QUAVOVO ELECTRONICS CORP - UG01")
                Exit Sub
            End If

            If (b > 57 Or b < 48) Then
                MsgBox("Input address is invalid!", , "QUAVOVO ELECTRONICS CORP - UG01")
                Exit Sub
            Else
                ' c combines the two character codes, not the digit values: "30" gives 51*10+48 =
                ' 558 and passes, "31" gives 559 and fails, so two-digit input passes only from 00
                ' to 30.
                c = (a * 10) + b
                If c > 558 Then
                    MsgBox("Input address is invalid!", , "QUAVOVO ELECTRONICS CORP - UG01")
                    Exit Sub
                End If
            End If
        End If

        address = CInt(AddressNumber.Text)
        txtDataToSend.CharacterCasing = CharacterCasing.Upper

        i = Len(txtDataToSend.Text)

        ' Any question mark anywhere in the command marks it as a query; the loop checks every
        ' character.
        For j = 0 To i - 1
            If txtDataToSend.Text.Chars(j) = "?" Then
                queryf = 1

            End If
        Next

        If txtDataToSend.Text <> "" Then
            ' 0 from Gwrite is taken as success; on any other value nothing is logged, but the
            ' command box is still cleared below.
            If Gwrite(address, txtDataToSend.Text) = 0 Then
                If queryf = 0 Then
                    With txtDataReceived
                        .SelectionColor = Color.Black
                        .AppendText("Command:  ")
                        .SelectionColor = Color.Blue
                        .AppendText(txtDataToSend.Text)
                        .SelectionColor = Color.Black
                        .AppendText("   has been sent to GPIB address ")
                        .SelectionColor = Color.Blue
                        .AppendText(AddressNumber.Text & vbCrLf & vbCrLf)
                        .ScrollToCaret()
                    End With
                    ' Only a plain command clears the address box; after a query the address stays
                    ' filled.
                    AddressNumber.Text = ""
                ElseIf queryf = 1 Then
                    queryf = 0
                    With txtDataReceived
                        .SelectionColor = Color.Black
                        .AppendText("Data query Command:  ")
                        .SelectionColor = Color.Blue
                        .AppendText(txtDataToSend.Text)
                        .SelectionColor = Color.Black
                        .AppendText("   has been sent to GPIB address ")
                        .SelectionColor = Color.Blue
                        .AppendText(AddressNumber.Text & vbCrLf & vbCrLf)
                        .ScrollToCaret()
                    End With
                End If


            End If

            txtDataToSend.Text = ""

        Else
            ' An empty command box sends nothing and only prints a prompt.
            With txtDataReceived
                .SelectionColor = Color.Black
                .AppendText("Please fill in GPIB command ! " & vbCrLf & vbCrLf)
                .SelectionColor = Color.Blue

                .ScrollToCaret()
            End With
        End If

    End Sub

    ' &&&&&&&&&&&&&&&&&&&&&&&  End of write  Proc. &&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&

    ' &&&&&&&&&&&&&&&&&&&&&&&   data received from COM Proc.  &&&&&&&&&&&&&&&&&&&&&&&&
    Sub updateTextBox()
        ' Appends everything the serial port has buffered in red bold text; ReadExisting returns
        ' what has arrived so far without waiting for a line end.
        With txtDataReceived
            .Font = New Font("Garamond", 12, FontStyle.Bold)
            .SelectionColor = Color.Red
            .AppendText(serialPort.ReadExisting())
            .ScrollToCaret()
        End With
    End Sub
    ' &&&&&&&&&&&&&&&&&&&&&&&  End of data  received from COM Proc.  &&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&

    '&&&&&&&&&&&&&&&&&&&&&&&&   Initial button Handler &&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&
    Private Sub guinit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles guinit.Click
        ' Delegates to init, which reads and validates txtAddressNumber.
        init()
    End Sub
    '&&&&&&&&&&&&&&&&&&&&&&&&   End of Initial button Handler &&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&

    '&&&&&&&&&&&&&&&&&&&&&&&&   Close Form with msgbox confirm &&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&
    Private Sub Form_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim iExit As MsgBoxResult


        ' Asks on every close request; Yes disposes the form and exits the application, No cancels
        ' the close so the form stays open.
        iExit = MsgBox("Do you want to close?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirm")
        If iExit = MsgBoxResult.Yes Then
            Me.Dispose()
            Application.Exit()
        ElseIf iExit = MsgBoxResult.No Then
            e.Cancel = True
            Return
        End If

    End Sub
    '&&&&&&&&&&&&&&&&&&&&&&&&   End of Close Form with msgbox confirm &&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&

    '&&&&&&&&&&&&&&&&&&&&&&&&  Initial equipment with specific address Proc.  &&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&
    Sub init()
        ' Initializes the instrument at the address in txtAddressNumber, using the same one-or-two
        ' character check as the write handler, and reports success only when Ginit returns 0.
        Dim length, i, j, k As Integer
        FWV()


        If txtAddressNumber.Text = "" Then
            MsgBox("Input address is invalid!", , "QUAVOVO ELECTRONICS CORP - UG01")

            Exit Sub
        End If

        length = Len(txtAddressNumber.Text)


        If length > 2 Then
            MsgBox("Input address is invalid!", , "QUAVOVO ELECTRONICS CORP - UG01")
            Exit Sub
        End If

        If length = 1 Then
            i = Asc(Strings.Left(txtAddressNumber.Text, 1))

            If (i > 57 Or i < 49) Then
                MsgBox("Input address is invalid!", , "QUAVOVO ELECTRONICS CORP - UG01")
                Exit Sub
            End If
        End If

        If length = 2 Then
            i = Asc(Strings.Left(txtAddressNumber.Text, 1))
            j = Asc(Strings.Mid(txtAddressNumber.Text, 2, 1))

            If (i > 57 Or i < 48) Then
                MsgBox("Input address is invalid!", , "QUAVOVO ELECTRONICS CORP - UG01")
                Exit Sub
            End If

            If (j > 57 Or j < 48) Then
                MsgBox("Input address is invalid!", , "QUAVOVO ELECTRONICS CORP - UG01")
                Exit Sub
            Else

                ' k uses character codes, so accepted two-digit input runs from 00 to 30, as in
                ' the write handler.
                k = (i * 10) + j
                If k > 558 Then
                    MsgBox("Input address is invalid!", , "QUAVOVO ELECTRONICS CORP - UG01")
                    Exit Sub
                End If
            End If
        End If

        address = CInt(txtAddressNumber.Text)

        If Ginit(address) = 0 Then

            With txtDataReceived
                .SelectionColor = Color.Black
                .AppendText("Equipment with GPIB address ")
                .SelectionColor = Color.Blue
                .AppendText(txtAddressNumber.Text)
                .SelectionColor = Color.Black
                .AppendText("  is initialized !" & vbCrLf & vbCrLf)
                .ScrollToCaret()
            End With
        End If
        ' The address box is cleared whether or not Ginit succeeded.
        txtAddressNumber.Text = ""

    End Sub
    ' &&&&&&&&&&&&&&&&&&&&&&&  End of init  Equipment with specific address Proc.  &&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&
    '&&&&&&&&&&&&&&&&&&&&&&&&  Browse Proc.  &&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&
    Private Sub browse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles browse.Click
        ' Lets the user choose a .gpib script and puts its full path in GPIBscriptfile, where
        ' loadscript_Click reads it.
        Dim openGPIBfile As New OpenFileDialog()
        Dim initialscriptDirectory As String
        Dim filename As String
        Dim filedirectory As String

        ' The dialog starts in the sample script folder under Program Files when it exists,
        ' otherwise in the matching folder under Program Files (x86).
        If My.Computer.FileSystem.DirectoryExists("C:\Program Files\TelbeLix\UG01\UG01API\Samplefiles\GPIBscript") Then
            initialscriptDirectory = "C:\Program Files\TelbeLix\UG01\UG01API\Samplefiles\GPIBscript\samplescript.gpib"
            openGPIBfile.InitialDirectory = "C:\Program Files\TelbeLix\UG01\UG01API\Samplefiles\GPIBscript"
        Else
            initialscriptDirectory = "C:\Program Files (x86)\TelbeLix\UG01\UG01API\Samplefiles\GPIBscript\samplescript.gpib"
            openGPIBfile.InitialDirectory = "C:\Program Files (x86)\TelbeLix\UG01\UG01API\Samplefiles\GPIBscript"
        End If


        openGPIBfile.Title = "Please Select your GPIB script File"
        openGPIBfile.Filter = "GPIB script(*.gpib)|*.gpib"
        openGPIBfile.FilterIndex = 2
        ' RestoreDirectory puts the process working directory back after the dialog closes.
        openGPIBfile.RestoreDirectory = True

        If (openGPIBfile.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            Try
                filename = openGPIBfile.FileName
                Dim fileinfo As New FileInfo(filename)
                filedirectory = fileinfo.DirectoryName
                ' Only the path is stored; the script itself is first opened by loadscript_Click.
                GPIBscriptfile.Text = filename

            Catch ex As Exception
                MessageBox.Show("Cannot read file from disk. Original error: " & ex.Message)

            End Try
        End If

    End Sub
    '&&&&&&&&&&&&&&&&&&&&&&&&  End of Browse Proc.  &&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&

    '&&&&&&&&&&&&&&&&&&&&&&&&  Load GPIB Script file Proc. (read through a script file of .gpib ) &&&&&&&&&&&&&&&&&&&&&&&&&&&&&&
    Private Sub loadscript_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles loadscript.Click
        ' Runs a .gpib script line by line, sending each command through writecmd and writing each
        ' query reply to a result file beside the script.
        Dim sr As StreamReader
        Dim filename As String
        Dim cmd1 As String
        Dim sw As StreamWriter

        ' An empty path returns at once, before any result file is created.
        If GPIBscriptfile.Text = Nothing Then
            Exit Sub
        End If

        ' The result file takes the script path without its extension, so "C:\scripts\run.gpib"
        ' becomes "C:\scripts\run_result.txt".
        filename = Path.ChangeExtension(GPIBscriptfile.Text, Nothing) & "_result.txt"

        ' The writer is opened before the script is checked, so the result file is created even
        ' when the script is missing or rejected. It is closed at finish.
        sw = New StreamWriter(filename)


        If Not File.Exists(GPIBscriptfile.Text) Then
            MsgBox("GPIB Script File Does Not Exist!", , "QUAVOVO ELECTRONICS CORP - UG01")
            GoTo finish
        Else
            ' The extension match is exact and case-sensitive on the text after the last dot of the
            ' file name.
            If Path.GetExtension(GPIBscriptfile.Text) = ".gpib" Then
                sr = New StreamReader(GPIBscriptfile.Text)
                ' The seed text starts with a semicolon, so the first pass counts as a comment and
                ' only reads the first real line; the loop ends when ReadLine returns Nothing at
                ' end of file.
                cmd1 = ";lll"
                FWV()
                While cmd1 IsNot Nothing

                    ' Lines starting with a semicolon are comments and empty lines are skipped;
                    ' every other line goes to writecmd.
                    If Not Strings.Left(cmd1, 1) = ";" Then
                        If Not cmd1 = "" Then

                            writecmd(cmd1)
                            ' A syntax error stops the whole script; the reader is closed here
                            ' because the jump skips the Close after the loop.
                            If synerrf = 1 Then
                                sr.Close()
                                GoTo finish
                            End If
                            ' Each query reply is written as the command, a dashed rule, the reply
                            ' and a blank line; a reply of "-1" stops the script with a
                            ' no-equipment message instead.
                            If resultf = 1 Then
                                If Not result = "-1" Then
                                    sw.WriteLine(cmd1)
                                    sw.WriteLine("-----------------------------------------")
                                    sw.WriteLine(result)
                                    sw.WriteLine("")
                                    resultf = 0
                                Else
                                    MsgBox("No equipment with GPIB is attached. ", , "QUAVOVO ELECTRONICS CORP - UG01")
                                    sr.Close()
                                    GoTo finish
                                End If

                            End If
                        End If

                    End If
                    cmd1 = sr.ReadLine()

                End While
                sr.Close()
            Else
                MsgBox("This is not a GPIB Script File!", , "QUAVOVO ELECTRONICS CORP - UG01")
                GoTo finish
            End If
        End If

        ' Reached only when every line was read; each abort path jumps past this message.
        MsgBox("GPIB Script run to end successfully!", , "QUAVOVO ELECTRONICS CORP - UG01")
' The normal end and the abort paths meet here. synerrf and resultf are reset so the next run
' starts clean, and the writer is flushed and closed on every path.
finish:
        ' Clearing the path means the next run needs a new Browse first.
        GPIBscriptfile.Text = Nothing
        synerrf = 0
        resultf = 0
        sw.Flush()
        sw.Close()
    End Sub

    ''' <summary>
    ''' Parses one script line of the form A&lt;address&gt;-&lt;command&gt;, with A or a first, and
    ''' sends it to that address as a query, an init or a plain write. For "A5-*IDN?" the address is
    ''' "5" and the command "*IDN?", which goes to Gquery. Bad addresses show a message but leave
    ''' synerrf at 0, so the script goes on with its next line.
    ''' </summary>
    Private Sub writecmd(ByVal cmd1 As String)
        Dim cmd As String
        Dim a As Integer
        Dim addr As String

        ' Substring(0, 1) needs at least one character; loadscript_Click passes only non-empty
        ' lines.
        If (cmd1.Substring(0, 1) = "A" Or cmd1.Substring(0, 1) = "a") And cmd1.Contains("-") Then

            ' The address is the text between the leading letter and the first hyphen; any later
            ' hyphens stay in the command.
            addr = cmd1.Substring(1, cmd1.IndexOf("-") - 1)
            cmd = cmd1.Substring(cmd1.IndexOf("-") + 1)

            ' IsNumeric rejects an empty address, as in "A-*CLS", and the length test rejects
            ' three or more characters.
            If Len(addr) > 2 Or Not IsNumeric(addr) Then

                MsgBox("GPIB address is wrong!", , "QUAVOVO ELECTRONICS CORP - UG01")
                Exit Sub
            End If

            a = addr

            ' Script addresses must be 1 to 30 except 21, a narrower range than the address boxes
            ' accept.
            If a < 1 Or a > 30 Or a = 21 Then
                MsgBox("GPIB address is wrong!", , "QUAVOVO ELECTRONICS CORP - UG01")
                Exit Sub
            End If

            ' The question-mark test comes first, so a command containing both "?" and "INIT" is
            ' sent as a query.
            If cmd.Contains("?") Then
                result = Gquery(a, cmd)
                resultf = 1


            ElseIf cmd.Contains("init") Or cmd.Contains("INIT") Then
                ' Only "init" in all lower case or "INIT" in all upper case is matched; mixed case
                ' falls through to a plain write.
                Ginit(a)
            Else
                Gwrite(a, cmd)
            End If
        ElseIf cmd1 = "initall" Or cmd1 = "INITALL" Then

        Else

            ' A line that is neither an address command nor initall is a syntax error, and synerrf
            ' = 1 makes loadscript_Click stop; initall or INITALL is accepted without sending
            ' anything.
            MsgBox("GPIB script SYNTAX ERROR!", , "QUAVOVO ELECTRONICS CORP - UG01")
            synerrf = 1
            Exit Sub
        End If
    End Sub
    '&&&&&&&&&&&&&&&&&&&&&&& End of Load GPIB script Proc. &&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&


    '&&&&&&&&&&&&&&&&&&&&&&& Label Touched Proc. &&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&
    Sub Labelinit()
        ' Maps table slots 1 to 14 to the designer labels in order, so find can fill them by
        ' index; slot 0 is left unset.
        addrLabels(1) = Label6
        addrLabels(2) = Label7
        addrLabels(3) = Label8
        addrLabels(4) = Label9
        addrLabels(5) = Label10
        addrLabels(6) = Label11
        addrLabels(7) = Label12
        addrLabels(8) = Label13
        addrLabels(9) = Label14
        addrLabels(10) = Label15
        addrLabels(11) = Label16
        addrLabels(12) = Label17
        addrLabels(13) = Label18
        addrLabels(14) = Label19

    End Sub
    ''' <summary>
    ''' Clicking a found-address label copies its text into all three address boxes, used by write
    ''' and read, screen capture and init; the other label handlers below do the same for their
    ''' labels, and an empty label clears the boxes.
    ''' </summary>
    Private Sub Label6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label6.Click
        AddressNumber.Text = Label6.Text
        CSAddressNumber.Text = Label6.Text
        txtAddressNumber.Text = Label6.Text
    End Sub

    Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label7.Click


        AddressNumber.Text = Label7.Text
        CSAddressNumber.Text = Label7.Text
        txtAddressNumber.Text = Label7.Text


    End Sub

    Private Sub Label8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label8.Click

        AddressNumber.Text = Label8.Text
        CSAddressNumber.Text = Label8.Text
        txtAddressNumber.Text = Label8.Text


    End Sub

    Private Sub Label9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label9.Click


        AddressNumber.Text = Label9.Text
        CSAddressNumber.Text = Label9.Text
        txtAddressNumber.Text = Label9.Text

    End Sub

    Private Sub Label10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label10.Click

        AddressNumber.Text = Label10.Text
        CSAddressNumber.Text = Label10.Text
        txtAddressNumber.Text = Label10.Text

    End Sub

    Private Sub Label11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label11.Click
        AddressNumber.Text = Label11.Text
        CSAddressNumber.Text = Label11.Text
        txtAddressNumber.Text = Label11.Text


    End Sub

    Private Sub Label12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label12.Click
        AddressNumber.Text = Label12.Text
        CSAddressNumber.Text = Label12.Text
        txtAddressNumber.Text = Label12.Text


    End Sub

    Private Sub Label13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label13.Click
        AddressNumber.Text = Label13.Text
        CSAddressNumber.Text = Label13.Text
        txtAddressNumber.Text = Label13.Text

    End Sub

    Private Sub Label14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label14.Click

        AddressNumber.Text = Label14.Text
        CSAddressNumber.Text = Label14.Text
        txtAddressNumber.Text = Label14.Text


    End Sub

    Private Sub Label15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label15.Click
        AddressNumber.Text = Label15.Text
        CSAddressNumber.Text = Label15.Text
        txtAddressNumber.Text = Label15.Text

    End Sub

    Private Sub Label16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label16.Click
        AddressNumber.Text = Label16.Text
        CSAddressNumber.Text = Label16.Text
        txtAddressNumber.Text = Label16.Text

    End Sub

    Private Sub Label17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label17.Click
        AddressNumber.Text = Label17.Text
        CSAddressNumber.Text = Label17.Text
        txtAddressNumber.Text = Label17.Text


    End Sub

    Private Sub Label18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label18.Click
        AddressNumber.Text = Label18.Text
        CSAddressNumber.Text = Label18.Text
        txtAddressNumber.Text = Label18.Text

    End Sub

    Private Sub Label19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label19.Click
        AddressNumber.Text = Label19.Text
        CSAddressNumber.Text = Label19.Text
        txtAddressNumber.Text = Label19.Text
    End Sub
    ' &&&&&&&&&&&&&&&&&&&&&&& End of Label Touched Proc. &&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&


    Sub FWV()
        ' Reads the firmware version; any value other than 1.0 shows a message and ends the
        ' application thread.
        Dim fw As Double


        fw = GetFWVersion()

        If fw <> 1.0 Then
            MsgBox("No USB Connection! UG01 Control Panel be closed!" & vbCrLf, , "QUAVOVO ELECTRONICS CORP - UG01")
            ' ExitThread ends the message loop but does not halt the caller; Exit Sub only leaves
            ' FWV, so the calling handler goes on with its next line.
            Application.ExitThread()
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Reads a reply from the instrument at the address in AddressNumber, with the same address
    ''' check as the write handler; a reply of "-1" is reported as no equipment attached.
    ''' </summary>
    Private Sub guread_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles guread.Click
        Dim i, a, b, c As Integer
        Dim p As String = ""
        FWV()


        If AddressNumber.Text = "" Then
            MsgBox("Input address is invalid!", , "QUAVOVO ELECTRONICS CORP - UG01")
            Exit Sub
        End If

        i = Len(AddressNumber.Text)

        If i > 2 Then
            MsgBox("Input address is invalid!", , "QUAVOVO ELECTRONICS CORP - UG01")
            Exit Sub
        End If

        If i = 1 Then
            a = Asc(Strings.Left(AddressNumber.Text, 1))

            If (a > 57 Or a < 49) Then
                MsgBox("Input address is invalid!", , "QUAVOVO ELECTRONICS CORP - UG01")
                Exit Sub
            End If
        End If

        If i = 2 Then
            a = Asc(Strings.Left(AddressNumber.Text, 1))
            b = Asc(Strings.Mid(AddressNumber.Text, 2, 1))

            If (a > 57 Or a < 48) Then
                MsgBox("Input address is invalid!", , "QUAVOVO ELECTRONICS CORP - UG01")
                Exit Sub
            End If

            If (b > 57 Or b < 48) Then
                MsgBox("Input address is invalid!", , "QUAVOVO ELECTRONICS CORP - UG01")
                Exit Sub
            Else
                c = (a * 10) + b
                If c > 558 Then
                    MsgBox("Input address is invalid!", , "QUAVOVO ELECTRONICS CORP - UG01")
                    Exit Sub
                End If
            End If
        End If


        address = CInt(AddressNumber.Text)

        p = Gread(address)

        With txtDataReceived
            If p = "-1" Then
                .SelectionColor = Color.Black
                .AppendText("No equipment with GPIB is attached.")
                .ScrollToCaret()
            Else
                .SelectionColor = Color.Black
                .AppendText("The Data read from Equipment of GPIB address ")
                .SelectionColor = Color.Blue
                .AppendText(AddressNumber.Text)
                .SelectionColor = Color.Black
                .AppendText(" is:  " & vbCrLf)
                .SelectionColor = Color.Blue
                .AppendText(p & vbCrLf & vbCrLf)
                .ScrollToCaret()
            End If
        End With

        ' Both the command and address boxes are cleared after every read, whatever Gread
        ' returned.
        txtDataToSend.Text = ""
        AddressNumber.Text = ""
    End Sub

    '&&&&&&&&&&&&&&&&&&&&&& screen Capture button proc. &&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&
    Private Sub screencapture_Click(sender As Object, e As EventArgs) Handles screencapture.Click
        ' Has the instrument at CSAddressNumber store its screen as a GIF file on its own drive,
        ' copies that file to a local path the user picks, then deletes it on the instrument.
        Dim n, result As Integer
        Dim filename As String
        Dim adr As Integer

        n = MsgBox("Capture Screen works on most of IEEE488.2 GPIB equipment," & vbCrLf & "but  does not work on IEEE488.1 - HPIB equipment" & vbCrLf & vbCrLf & vbCrLf & "Continue to capture screen image?", MsgBoxStyle.YesNo, "QUAVOVO ELECTRONICS CORP - UG01")

        If n = vbNo Then
            Exit Sub
        Else

            filename = "Screencapture.gif"
            Dim GIFFILE As New SaveFileDialog()
            ' Any numeric text from 0 to 30 is accepted here, so 0 passes, unlike in the other
            ' address checks.
            If IsNumeric(CSAddressNumber.Text) Then
                adr = CInt(CSAddressNumber.Text)
            Else
                MsgBox("Invalid GPIB Address!", , "QUAVOVO ELECTRONICS CORP - UG01")
                Exit Sub
            End If

            If (adr > 30 Or adr < 0) Then
                MsgBox("Invalid GPIB Address!", , "QUAVOVO ELECTRONICS CORP - UG01")
                Exit Sub
            End If

            MsgBox("Please wait for GPIB Equipment to capture its screen." & vbCrLf & vbCrLf & " This will take 10 ~ 15 seconds ...", , "QUAVOVO ELECTRONICS CORP - UG01")


            Sleep(200)
            waitform.Show()
            ' DoEvents lets the wait form paint before the Sleep calls and bus writes below hold
            ' up the UI thread.
            Application.DoEvents()
            ' *CLS clears the instrument status, then MMEM:STOR:SCR asks it to store its screen as
            ' C:UG01PIC.GIF on its own drive.
            result = Gwrite(adr, "*CLS")

            result = Gwrite(adr, "MMEM:STOR:SCR 'C:UG01PIC.GIF'")

            Sleep(15000)
            waitform.Close()



            With GIFFILE
                .Filter = "Screen image (*.gif)|*.gif|All files (*.*)|*.*"
                .FilterIndex = 2
                .RestoreDirectory = True
                .FileName = filename

                ' Cancelling skips the transfer but still reaches the MMEM:DEL at the end, so the
                ' instrument file is removed either way.
                If .ShowDialog = Windows.Forms.DialogResult.Cancel Then
                    MsgBox("Save captured screen image cancelled.", , "QUAVOVO ELECTRONICS CORP - UG01")
                Else
                    ' MMEM:DATA? makes the instrument send the file contents, and Gfilesave then
                    ' saves them to the chosen path.
                    result = Gwrite(adr, "MMEM:DATA? 'C:UG01PIC.GIF'")
                    Sleep(2000)
                    Console.WriteLine(.FileName)
                    filename = .FileName

                    MsgBox("Please wait for Reading screen captured file from GPIB Equipment" & vbCrLf & vbCrLf & " and save the screen image. This will take 3~4 minutes! ...", , "QUAVOVO ELECTRONICS CORP - UG01")


                    Sleep(700)
                    waitform.Show()
                    Application.DoEvents()
                    result = Gfilesave(adr, 1, filename)
                    waitform.Close()

                    ' A result of -1 deletes the instrument file and leaves without the saved
                    ' message or log line.
                    If result = -1 Then

                        result = Gwrite(adr, "MMEM:DEL 'C:UG01PIC.GIF'")
                        Exit Sub
                    End If

                    MsgBox("Captured Screen image has been save as " & filename, , "QUAVOVO ELECTRONICS CORP - UG01")

                    With txtDataReceived
                        .SelectionColor = Color.Black
                        .AppendText("The captured screen image has been saved as" & vbCrLf)
                        .SelectionColor = Color.Blue
                        .AppendText(filename)
                        .SelectionColor = Color.Black
                        .ScrollToCaret()
                    End With

                End If
                ' Runs after both cancel and success; only the -1 path above deletes and returns
                ' early.
                result = Gwrite(adr, "MMEM:DEL 'C:UG01PIC.GIF'")

            End With

        End If
    End Sub
    '&&&&&&&&&&&&&&&&&&&&&& end of screen Capture button proc. &&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&
End Class
