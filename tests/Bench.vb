Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A test's own bus folder for the adapter's stand-in (UG01_BUS), and a timer that answers the
''' message boxes and file dialogs the program opens, keeping each message box's text.
''' </summary>
Public Class Bench
    Implements IDisposable
    Public ReadOnly Bus As String = Path.Combine(Path.GetTempPath(), "ug01" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>The button pressed on a message box that has it; other boxes get OK.</summary>
    Public Reply As String = "Yes"
    ''' <summary>Typed into a file dialog, which is then accepted; Nothing cancels it.</summary>
    Public FileName As String
    Private WithEvents answerer As New Timer With {.Interval = 50, .Enabled = True}

    Public Sub New(ParamArray addresses As Integer())
        Directory.CreateDirectory(Bus)
        For Each address In addresses
            Directory.CreateDirectory(Path.Combine(Bus, CStr(address)))
        Next
        Environment.SetEnvironmentVariable("UG01_BUS", Bus)
    End Sub

    ''' <summary>Gives the instrument at address its reply to query.</summary>
    Public Sub Answers(address As Integer, query As String, reply As String)
        File.WriteAllText(Path.Combine(Bus, CStr(address), query), reply)
    End Sub

    ''' <summary>The commands the instrument at address received, one a line.</summary>
    Public Function Log(address As Integer) As String
        Dim file = Path.Combine(Bus, CStr(address), "log")
        Return If(IO.File.Exists(file), IO.File.ReadAllText(file), "")
    End Function

    Public Function Said(text As String) As Boolean
        Return Messages.Exists(Function(m) m.Contains(text))
    End Function

    Public Shared Sub Click(form As Form, name As String)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Box(form, name), {EventArgs.Empty})
    End Sub

    Public Shared Function Box(form As Form, name As String) As Control
        Return form.Controls.Find(name, True)(0)
    End Function

    Private Sub Answer() Handles answerer.Tick
        For Each form In Application.OpenForms.Cast(Of Form)().ToList()
            Dim buttons = form.Controls.OfType(Of Button)()
            If form.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(form.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form)))
                Dim wanted = If(buttons.Any(Function(b) b.Text = Reply), Reply, "OK")
                buttons.First(Function(b) b.Text = wanted).PerformClick()
            ElseIf form.GetType().Name = "DialogForm" Then
                If FileName Is Nothing Then
                    buttons.First(Function(b) b.Text = "Cancel").PerformClick()
                Else
                    form.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = FileName
                    buttons.First(Function(b) b.Text = "Save" Or b.Text = "Open").PerformClick()
                End If
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        answerer.Dispose()
        ' Takes up the quit message that a test ending the program leaves, so that it cannot end
        ' the next test's message box.
        Application.DoEvents()
        Directory.Delete(Bus, True)
    End Sub
End Class
