Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the modal windows that a call opens, as a user would: each step waits until the window on
''' top has the step's title, then acts on it; two steps in a row act on two windows. A failed step,
''' or a window still open ten seconds after the last step, closes the windows, so the call returns
''' and the test fails instead of hanging.
''' </summary>
Friend Module Ui

    Friend Sub Drive(open As Action, ParamArray steps() As (Title As String, Act As Action(Of Form)))
        Dim done As Integer = 0
        Dim ticks As Integer = 0
        Dim failure As Exception = Nothing
        Dim last As Form = Nothing
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    Dim top As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Visible)
                    ticks += 1
                    If done < steps.Length AndAlso top IsNot Nothing AndAlso top IsNot last AndAlso top.Text = steps(done).Title AndAlso failure Is Nothing Then
                        ticks = 0
                        last = top
                        done += 1
                        ' Run from the message loop, not inside Tick: Mono fires no timer again while its Tick
                        ' runs, and a step may open the next modal window.
                        Dim act As Action(Of Form) = steps(done - 1).Act
                        top.BeginInvoke(Sub()
                                            Try
                                                act(top)
                                            Catch ex As Exception
                                                failure = ex
                                            End Try
                                        End Sub)
                    End If
                    If ticks > 100 AndAlso failure Is Nothing Then failure = New TimeoutException(If(top Is Nothing, "", top.Text) & " stays open")
                    If failure IsNot Nothing AndAlso top IsNot Nothing Then
                        If top.CancelButton IsNot Nothing Then top.CancelButton.PerformClick() Else top.Close()
                    End If
                End Sub
            timer.Start()
            open()
        End Using
        If failure IsNot Nothing Then Throw New Exception("step " & done, failure)
        Assert.True(done = steps.Length, "no window for step " & (done + 1) & ": " & If(done < steps.Length, steps(done).Title, ""))
    End Sub

    ''' <summary>The control of that name on the form.</summary>
    Friend Function Find(Of T As Control)(form As Form, name As String) As T
        Return CType(form.Controls.Find(name, True).Single, T)
    End Function

    ''' <summary>The button with that text on the form.</summary>
    Friend Sub Click(form As Form, text As String)
        AllControls(form).OfType(Of Button).First(Function(b) b.Text = text).PerformClick()
    End Sub

    Private Function AllControls(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ''' <summary>Types keys (xdotool's key names) into the control through the X server, as the user would.</summary>
    Friend Sub Type(target As Control, ParamArray keys() As String)
        target.Focus()
        Using p As Process = Process.Start("xdotool", "windowfocus " & target.FindForm().Handle.ToInt64 & " key --delay 50 " & String.Join(" ", keys))
            p.WaitForExit()
        End Using
        Dim until As Date = Now.AddMilliseconds(500)
        Do While Now < until
            Application.DoEvents()
        Loop
    End Sub

    ''' <summary>
    ''' A step for a message box: adds its text to messages (Mono keeps it in a field of its form),
    ''' then clicks OK.
    ''' </summary>
    Friend Function Answer(messages As List(Of String)) As Action(Of Form)
        Return Sub(box)
                   messages.Add(box.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                   Click(box, "OK")
               End Sub
    End Function

End Module
