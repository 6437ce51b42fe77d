Imports System.Reflection

''' <summary>
''' Drives frmMain's menus under test. The help test points MONO_HELP_VIEWER at a shell script that
''' appends each argument it gets to a "shown" file, so Help Contents and F1 should each log the
''' full path of ClarityGen.chm beside the program. The quit test checks that File Quit disposes the
''' form.
''' </summary>
<Collection("Program folder")>
Public Class MenuTests

    <Fact>
    Public Sub HelpContentsAndF1OpenTheHelpFileBesideTheProgram()
        Dim sFolder As String = ProgramFolder.NewFolder()
        Dim sViewer As String = Path.Combine(sFolder, "viewer")
        File.WriteAllText(sViewer, "#!/bin/sh" & vbLf & "echo ""$1"" >> """ & sFolder & "/shown""" & vbLf)
        Process.Start("chmod", "+x " & sViewer).WaitForExit()
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", sViewer)
        Dim frm As New frmMain

        frm.MenuItem10.PerformClick()
        ' ProcessCmdKey is protected on Form, so reflection calls it with an empty Message and
        ' Keys.F1, as a key press would.
        GetType(Form).GetMethod("ProcessCmdKey", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, {New Message, Keys.F1})

        Dim sHelp As String = Path.GetFullPath(Application.StartupPath & "/ClarityGen.chm")
        Dim sw As Stopwatch = Stopwatch.StartNew()
        ' Polls every 50 ms until the file holds two lines, giving up after 10 s so the assertion
        ' can report what arrived.
        Do Until File.Exists(sFolder & "/shown") AndAlso File.ReadAllLines(sFolder & "/shown").Length = 2 OrElse sw.ElapsedMilliseconds > 10000
            Threading.Thread.Sleep(50)
        Loop
        Assert.Equal({sHelp, sHelp}, File.ReadAllLines(sFolder & "/shown").Select(Function(s) Path.GetFullPath(s)))
    End Sub

    <Fact>
    Public Sub FileQuitClosesTheProgram()
        Dim frm As New frmMain
        frm.Show()

        frm.MenuItem3.PerformClick()

        Assert.True(frm.IsDisposed)
    End Sub
End Class
