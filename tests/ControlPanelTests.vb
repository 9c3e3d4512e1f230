Imports Panel = UG01.UG01

''' <summary>Program 002: the control panel, driven through its own buttons and labels.</summary>
Public Class ControlPanelTests
    ''' <summary>
    ''' Named as the query the capture sends, so a file of this name in an instrument's bus folder
    ''' is its reply; the log also expects it as a line.
    ''' </summary>
    Private Const Image As String = "MMEM:DATA? 'C:UG01PIC.GIF'"

    ''' <summary>
    ''' Tests match this output with Contains, so only a fragment of it is ever checked.
    ''' </summary>
    Private Shared Function Shown(form As Form) As String
        Return Bench.Box(form, "txtDataReceived").Text
    End Function

    Private Shared Sub Type(form As Form, box As String, text As String)
        Bench.Box(form, box).Text = text
    End Sub

    <Fact>
    Public Sub FindsTheAttachedEquipmentAtStartAndWithFind()
        ' The asserts straight after Show mean the scan runs as the form opens, filling the
        ' address labels in ascending order.
        Using bench As New Bench(5, 22), form As New Panel()
            form.Show()
            Assert.Equal("5", Bench.Box(form, "Label6").Text)
            Assert.Equal("22", Bench.Box(form, "Label7").Text)
            Assert.Contains("Equipment with GPIB Address : 22   is attached.", Shown(form))
            ' Adding 9 after startup checks that gufind rescans: the order becomes 5, 9, 22, so 22
            ' moves down to Label8.
            Directory.CreateDirectory(Path.Combine(bench.Bus, "9"))
            Bench.Click(form, "gufind")
            Assert.Equal("9", Bench.Box(form, "Label7").Text)
            Assert.Equal("22", Bench.Box(form, "Label8").Text)
        End Using
    End Sub

    <Fact>
    Public Sub FindReportsNoEquipmentAndNoAdapter()
        Using bench As New Bench(), form As New Panel()
            form.Show()
            Assert.Contains("No equipment with GPIB is attached.", Shown(form))
        End Using
        Using bench As New Bench(5), form As New Panel()
            ' Points UG01_BUS at a folder that is never created, after Bench set it and before
            ' Show, so the panel finds no adapter.
            Environment.SetEnvironmentVariable("UG01_BUS", bench.Bus & "-unplugged")
            form.Show()
            Assert.True(bench.Said("No USB Connection! UG01 Control Panel be closed!"))
            Assert.Equal("", Bench.Box(form, "Label6").Text)
        End Using
    End Sub

    <Fact>
    Public Sub ClickingAnAddressCopiesItIntoTheThreeAddressBoxes()
        Using bench As New Bench(7), form As New Panel()
            form.Show()
            ' One click fills the address boxes of init, write/read and screen capture alike.
            Bench.Click(form, "Label6")
            For Each box In {"AddressNumber", "CSAddressNumber", "txtAddressNumber"}
                Assert.Equal("7", Bench.Box(form, box).Text)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub InitializesAnEquipment()
        Using bench As New Bench(5), form As New Panel()
            form.Show()
            Type(form, "txtAddressNumber", "5")
            Bench.Click(form, "guinit")
            Assert.Contains("Equipment with GPIB address 5  is initialized !", Shown(form))
            ' Initialization shows in the log as the marker (init), not as a command.
            Assert.Equal("(init)" & vbLf, bench.Log(5))
        End Using
    End Sub

    <Fact>
    Public Sub WritesCommandsAndQueries()
        Using bench As New Bench(5), form As New Panel()
            form.Show()
            Type(form, "AddressNumber", "5")
            Type(form, "txtDataToSend", "*RST")
            Bench.Click(form, "guwrite")
            Assert.Contains("Command:  *RST   has been sent to GPIB address 5", Shown(form))
            ' A leading zero is accepted: the message echoes 05 as typed, yet the command lands in
            ' address 5's log.
            Type(form, "AddressNumber", "05")
            Type(form, "txtDataToSend", "*IDN?")
            Bench.Click(form, "guwrite")
            Assert.Contains("Data query Command:  *IDN?   has been sent to GPIB address 05", Shown(form))
            Assert.Equal("*RST" & vbLf & "*IDN?" & vbLf, bench.Log(5))
            ' Clicked again untouched: the prompt shows the last send emptied txtDataToSend, and
            ' the log below confirms nothing went out.
            Bench.Click(form, "guwrite")
            Assert.Contains("Please fill in GPIB command !", Shown(form))
            Assert.Equal("*RST" & vbLf & "*IDN?" & vbLf, bench.Log(5))
        End Using
    End Sub

    <Fact>
    Public Sub ReadsTheReplyOrReportsNoEquipment()
        Using bench As New Bench(5), form As New Panel()
            bench.Answers(5, "*IDN?", "EXAMPLE,OSC5")
            form.Show()
            Type(form, "AddressNumber", "5")
            Type(form, "txtDataToSend", "*IDN?")
            Bench.Click(form, "guwrite")
            Bench.Click(form, "guread")
            Assert.Contains("The Data read from Equipment of GPIB address 5 is:", Shown(form))
            Assert.Contains("EXAMPLE,OSC5", Shown(form))
            ' Address 7 has no bus folder, so reading from it reports no equipment.
            Type(form, "AddressNumber", "7")
            Bench.Click(form, "guread")
            Assert.Contains("No equipment with GPIB is attached.", Shown(form))
        End Using
    End Sub

    <Fact>
    Public Sub RefusesBadAddressesWithNothingSent()
        ' Folders for 0 and 3 exist, so a refusal cannot stem from a missing instrument; the final
        ' log check proves nothing reached them.
        Using bench As New Bench(0, 3), form As New Panel()
            form.Show()
            For Each bad In {"", "0", "31", "3a", "a", "123"}
                For Each button In {"guinit", "guwrite", "guread"}
                    ' Cleared for each click so the assert demands exactly one message, the
                    ' refusal.
                    bench.Messages.Clear()
                    ' Both address boxes get the bad value, so whichever one a button reads is
                    ' bad, and a command is filled in so the empty-command prompt cannot answer
                    ' instead.
                    Type(form, "txtAddressNumber", bad)
                    Type(form, "AddressNumber", bad)
                    Type(form, "txtDataToSend", "*RST")
                    Bench.Click(form, button)
                    Assert.Equal({"Input address is invalid!"}, bench.Messages)
                Next
            Next
            ' Screen capture reads CSAddressNumber and words its refusal differently.
            For Each bad In {"", "31", "a"}
                Type(form, "CSAddressNumber", bad)
                Bench.Click(form, "screencapture")
                Assert.True(bench.Said("Invalid GPIB Address!"))
            Next
            Assert.Equal("", bench.Log(0) & bench.Log(3))
        End Using
    End Sub

    <Fact>
    Public Sub BrowsePutsTheChosenScriptInTheBox()
        Using bench As New Bench(5), form As New Panel()
            form.Show()
            bench.FileName = Path.Combine(bench.Bus, "run.gpib")
            File.WriteAllText(bench.FileName, "")
            Bench.Click(form, "browse")
            Assert.Equal(bench.FileName, Bench.Box(form, "GPIBscriptfile").Text)
        End Using
    End Sub

    <Fact>
    Public Sub RunsAScriptAndKeepsTheReplies()
        Using bench As New Bench(5, 6), form As New Panel()
            bench.Answers(5, "*IDN?", "EXAMPLE,OSC5")
            ' The dot in the folder name checks that the result is named from the file name alone:
            ' run.gpib gives run_result.txt beside it.
            Dim script = Path.Combine(bench.Bus, "v1.2", "run.gpib")
            Directory.CreateDirectory(Path.GetDirectoryName(script))
            ' Mixes a ; comment, a blank line, both cases of the A prefix, initall and A6-INIT;
            ' the logs show 5 gets only the two commands and 6 one (init).
            File.WriteAllLines(script, {"; comment", "", "A5-*RST", "a5-*IDN?", "initall", "A6-INIT"})
            form.Show()
            Type(form, "GPIBscriptfile", script)
            Bench.Click(form, "loadscript")
            Assert.Equal({"GPIB Script run to end successfully!"}, bench.Messages)
            Assert.Equal("*RST" & vbLf & "*IDN?" & vbLf, bench.Log(5))
            Assert.Equal("(init)" & vbLf, bench.Log(6))
            ' Only the query is kept: its line as written, 41 dashes, the reply and a blank line.
            Assert.Equal(String.Join(Environment.NewLine, {"a5-*IDN?", New String("-"c, 41), "EXAMPLE,OSC5", "", ""}),
                         File.ReadAllText(Path.Combine(bench.Bus, "v1.2", "run_result.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub ScriptErrorsAreReported()
        Using bench As New Bench(5), form As New Panel()
            form.Show()
            Dim script = Path.Combine(bench.Bus, "run.gpib")
            Type(form, "GPIBscriptfile", script)
            Bench.Click(form, "loadscript")
            Assert.True(bench.Said("GPIB Script File Does Not Exist!"))

            ' Without the .gpib extension the file is refused, though its line is valid.
            File.WriteAllText(Path.Combine(bench.Bus, "run"), "A5-*RST")
            Type(form, "GPIBscriptfile", Path.Combine(bench.Bus, "run"))
            Bench.Click(form, "loadscript")
            Assert.True(bench.Said("This is not a GPIB Script File!"))

            bench.Messages.Clear()
            ' The three bad addresses each warn and the run goes on; A5-*RST is sent, then hello
            ' stops it with a syntax error, so A5-*TRG is never sent and no success box follows.
            File.WriteAllLines(script, {"A31-*CLS", "AX-*CLS", "A-*CLS", "A5-*RST", "hello", "A5-*TRG"})
            Type(form, "GPIBscriptfile", script)
            Bench.Click(form, "loadscript")
            Assert.Equal({"GPIB address is wrong!", "GPIB address is wrong!", "GPIB address is wrong!", "GPIB script SYNTAX ERROR!"}, bench.Messages)

            bench.Messages.Clear()
            ' The query to absent address 7 stops the run, so A5-*CLS never reaches the log; the
            ' expected message ends with a space.
            File.WriteAllLines(script, {"A7-*IDN?", "A5-*CLS"})
            Type(form, "GPIBscriptfile", script)
            Bench.Click(form, "loadscript")
            Assert.Equal({"No equipment with GPIB is attached. "}, bench.Messages)
            Assert.Equal("*RST" & vbLf, bench.Log(5))

            bench.Messages.Clear()
            ' A clean script still succeeds after the failed runs.
            File.WriteAllLines(script, {"A5-*CLS"})
            Type(form, "GPIBscriptfile", script)
            Bench.Click(form, "loadscript")
            Assert.Equal({"GPIB Script run to end successfully!"}, bench.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub CapturesTheScreenIntoTheChosenFile()
        Using bench As New Bench(22), form As New Panel()
            ' Compared byte for byte at the end, so the capture must reach the file unchanged.
            Dim bytes As Byte() = {71, 73, 70, 56, 57, 97, 0, 10, 13, 255}
            File.WriteAllBytes(Path.Combine(bench.Bus, "22", Image), bytes)
            form.Show()
            Type(form, "CSAddressNumber", "22")
            bench.FileName = Path.Combine(bench.Bus, "shot.gif")
            Bench.Click(form, "screencapture")
            Assert.Equal(bytes, File.ReadAllBytes(bench.FileName))
            Assert.Contains(bench.FileName, Shown(form))
            ' Order on the instrument: clear, store the screen, query the image, delete it.
            Assert.Equal(String.Join(vbLf, {"*CLS", "MMEM:STOR:SCR 'C:UG01PIC.GIF'", Image, "MMEM:DEL 'C:UG01PIC.GIF'", ""}), bench.Log(22))
        End Using
    End Sub

    <Fact>
    Public Sub CancellingTheSaveStillDeletesTheImage()
        Using bench As New Bench(22), form As New Panel()
            form.Show()
            Type(form, "CSAddressNumber", "22")
            Bench.Click(form, "screencapture")
            Assert.True(bench.Said("Save captured screen image cancelled."))
            ' With the dialog cancelled the image query is never sent, yet the delete still
            ' follows the store.
            Assert.Equal(String.Join(vbLf, {"*CLS", "MMEM:STOR:SCR 'C:UG01PIC.GIF'", "MMEM:DEL 'C:UG01PIC.GIF'", ""}), bench.Log(22))
        End Using
    End Sub

    <Fact>
    Public Sub ClosingAsksFirst()
        Using bench As New Bench(5), form As New Panel()
            form.Show()
            ' The timer answers No, which must cancel the close and keep the form alive.
            bench.Reply = "No"
            form.Close()
            Assert.Equal({"Do you want to close?"}, bench.Messages)
            Assert.False(form.IsDisposed)
            ' With Yes the close proceeds, and a form shown with Show is disposed on close.
            bench.Reply = "Yes"
            form.Close()
            Assert.True(form.IsDisposed)
        End Using
    End Sub
End Class
