' When the form loads, it drives one instrument through a fixed sequence of text commands:
' configure DC voltage, measure and read it, then configure resistance, measure and read that.
' Each step runs only if the previous one succeeded, so the nested If blocks fix the call order
' and stop at the first failure. Commands go out through Gwrite and replies come back from Gread,
' and every outcome is shown in a message box.
Option Strict Off
Option Explicit On
Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lv_address As Integer
        Dim lv_return As Integer
        Dim a$
        Dim b$
        ' Every write and read below uses this same address, so changing it redirects the whole
        ' sequence to another device.
        lv_address = 11
        '===============================================================================
        '   Switch to DC measurement mode. 
        '===============================================================================
        a$ = "CONF:VOLT:DC"
        ' Gwrite returns an Integer status; only zero counts as success, and any other value ends
        ' the sequence with a message.
        lv_return = Gwrite(lv_address, a$)
        If lv_return <> 0 Then
            MsgBox("Error Found!" & vbCrLf, vbOKOnly, "EXAMPLE INSTRUMENTS INC - USB devices")
        Else
            '===============================================================================
            'Measure a DC signal.
            '===============================================================================
            a$ = "MEAS:VOLT:DC?"

            ' The query only asks for a value; the answer is fetched by the separate Gread call,
            ' so this write must succeed before reading.
            lv_return = Gwrite(lv_address, a$)
            If lv_return <> 0 Then
                MsgBox("Error Found!" & vbCrLf, vbOKOnly, "EXAMPLE INSTRUMENTS INC - USB devices")
            Else
                '===============================================================================
                'Read the result.
                '===============================================================================
                b$ = Gread(lv_address)
                ' A reply whose first character has code 10, a line feed, is taken to mean the
                ' instrument returned no value.
                If Asc(b$(0)) = 10 Then   'nothing return
                    MsgBox("something Wrong!" & vbCrLf, vbOKOnly, "EXAMPLE INSTRUMENTS INC - USB devices")
                Else
                    MsgBox("Measured result is: " & b$, vbOKOnly, "EXAMPLE INSTRUMENTS INC - USB devices")
                    'Switch to DC resistance measurement 
                    '===============================================================================
                    a$ = "CONF:RESistance"
                    ' Resistance is configured only after the voltage result has been shown.
                    lv_return = Gwrite(lv_address, a$)
                    If lv_return <> 0 Then
                        MsgBox("Error Found!" & vbCrLf, vbOKOnly, "EXAMPLE INSTRUMENTS INC - USB devices")
                    Else
                        'DC resitance measureing
                        '===============================================================================
                        a$ = "MEAS:RESistance?"

                        lv_return = Gwrite(lv_address, a$)
                        If lv_return <> 0 Then
                            MsgBox("Error Found!" & vbCrLf, vbOKOnly, "EXAMPLE INSTRUMENTS INC - USB devices")
                        Else
                            '===============================================================================
                            'Read the result.
                            '===============================================================================
                            b$ = Gread(lv_address)
                            If Asc(b$(0)) = 10 Then   'nothing return
                                MsgBox("something Wrong!" & vbCrLf, vbOKOnly, "EXAMPLE INSTRUMENTS INC - USB devices")
                            Else
                                MsgBox("Measured result is: " & b$, vbOKOnly, "EXAMPLE INSTRUMENTS INC - USB devices")
                                ' The form closes itself only here, after both readings succeed;
                                ' every failure path leaves it open.
                                Close()
                            End If
                        End If
                    End If

                End If
            End If
        End If

    End Sub

End Class
