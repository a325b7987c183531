Imports System.IO
Imports System.Reflection
Imports Microsoft.Win32

' The program's state is shared, so the tests take turns.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program as My.Application does, on the test registry (MONO_REGISTRY_PATH), and works
''' it as a user would: keys, drags and menu items, with its dialogs answered.
''' </summary>
Friend Module Harness

    ''' <summary>
    ''' A first start, as of a new process: the DravoVik key is removed, the given values (key below
    ''' DravoVik, name, value) are set, and Form1 is shown so that its Load runs the trial check.
    ''' Its message boxes are answered.
    ''' </summary>
    Friend Function StartProgram(ParamArray values() As String) As Form1
        Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\DravoVik", False)
        myModifier = 0
        For i As Integer = 0 To values.Length - 1 Step 3
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\DravoVik" & values(i), values(i + 1), values(i + 2))
        Next
        Dim program As New Form1
        AnswerDialogs(AddressOf program.Show)
        Application.DoEvents()
        Return program
    End Function

    ''' <summary>Starts the program and captures the screen through the tray menu.</summary>
    Friend Function StartAndCapture(ParamArray values() As String) As Form1
        Dim program As Form1 = StartProgram(values)
        program.CaptureToolStripMenuItem.PerformClick()
        Return program
    End Function

    ''' <summary>
    ''' Runs the action while each modal dialog it opens is answered: the settings dialog with OK,
    ''' any other (message box, input box) by closing it.
    ''' </summary>
    Friend Sub AnswerDialogs(ByVal action As Action)
        Dim answer As New Timer With {.Interval = 150}
        AddHandler answer.Tick,
            Sub()
                For Each dialog As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                    If TypeOf dialog Is DravoVikSettings Then
                        CType(dialog, DravoVikSettings).btnOK.PerformClick()
                    ElseIf dialog.Modal Then
                        dialog.Close()
                    End If
                Next
            End Sub
        answer.Start()
        Try
            action()
        Finally
            answer.Dispose()
        End Try
    End Sub

    Private Sub Raise(ByVal target As Control, ByVal method As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, New Object() {e})
    End Sub

    Friend Sub Press(ByVal program As Form1, ByVal keys As String)
        For Each key As Char In keys
            Raise(program, "OnKeyPress", New KeyPressEventArgs(key))
        Next
    End Sub

    Friend Sub KeyDown(ByVal program As Form1, ByVal key As Keys)
        Raise(program, "OnKeyDown", New KeyEventArgs(key))
    End Sub

    Friend Sub Drag(ByVal program As Form1, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer)
        Raise(program.bGround, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, x1, y1, 0))
        Raise(program.bGround, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, x2, y2, 0))
        Raise(program.bGround, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, x2, y2, 0))
    End Sub

    Friend Sub ClickAt(ByVal program As Form1, ByVal x As Integer, ByVal y As Integer)
        Drag(program, x, y, x, y)
    End Sub

    ''' <summary>Paints bGround as the screen would, onto a bitmap of its size.</summary>
    Friend Function Paint(ByVal program As Form1) As Bitmap
        Dim shown As New Bitmap(program.bGround.Width, program.bGround.Height)
        Using g As Graphics = Graphics.FromImage(shown)
            Raise(program.bGround, "OnPaint", New PaintEventArgs(g, program.bGround.ClientRectangle))
        End Using
        Return shown
    End Function

    ''' <summary>What the program writes to standard output while the action runs.</summary>
    Friend Function Output(ByVal action As Action) As String
        Dim written As New StringWriter
        Dim standard As TextWriter = Console.Out
        Console.SetOut(written)
        Try
            action()
        Finally
            Console.SetOut(standard)
        End Try
        Return written.ToString()
    End Function

    ''' <summary>A small PCM .wav file with the given number of data bytes.</summary>
    Friend Function MakeWav(ByVal dataBytes As Integer) As String
        Dim path As String = System.IO.Path.GetTempFileName()
        Using writer As New BinaryWriter(File.Create(path))
            writer.Write("RIFF".ToCharArray())
            writer.Write(36 + dataBytes)
            writer.Write("WAVEfmt ".ToCharArray())
            writer.Write(16)
            writer.Write(CShort(1))
            writer.Write(CShort(1))
            writer.Write(8000)
            writer.Write(8000)
            writer.Write(CShort(1))
            writer.Write(CShort(8))
            writer.Write("data".ToCharArray())
            writer.Write(dataBytes)
            writer.Write(New Byte(dataBytes - 1) {})
        End Using
        Return path
    End Function

    Friend Sub AssertColor(ByVal expected As Color, ByVal actual As Color)
        Assert.Equal(expected.ToArgb, actual.ToArgb)
    End Sub

End Module
