Imports UG01_dll_VB

''' <summary>Program 001: Form1 measures at GPIB address 11 when it loads.</summary>
Public Class MeasureTests

    <Fact>
    Public Sub MeasuresVoltageThenResistanceAndCloses()
        ' Replies are written before Show, since the whole measurement runs while the form loads
        ' and reports each result in a message box.
        Using bench As New Bench(11), form As New Form1()
            bench.Answers(11, "MEAS:VOLT:DC?", "+1.5E+00")
            bench.Answers(11, "MEAS:RESistance?", "+4.7E+03")
            form.Show()
            Assert.Equal({"Measured result is: +1.5E+00", "Measured result is: +4.7E+03"}, bench.Messages)
            Assert.Equal("CONF:VOLT:DC|MEAS:VOLT:DC?|CONF:RESistance|MEAS:RESistance?|", bench.Log(11).Replace(vbLf, "|"))
            ' After both measurements the form closes itself.
            Assert.True(form.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub StopsAndStaysOpenOnAnError()
        ' No folder for address 11 gives the first error message.
        Using bench As New Bench(), form As New Form1()
            form.Show()
            Assert.Equal({"Error Found!" & vbCrLf}, bench.Messages)
            Assert.False(form.IsDisposed)
        End Using
        ' Address 11 exists but has no replies, so the voltage query fails and the resistance
        ' steps are never sent.
        Using bench As New Bench(11), form As New Form1()
            form.Show()
            Assert.Equal({"something Wrong!" & vbCrLf}, bench.Messages)
            Assert.Equal("CONF:VOLT:DC|MEAS:VOLT:DC?|", bench.Log(11).Replace(vbLf, "|"))
            Assert.False(form.IsDisposed)
        End Using
    End Sub
End Class
