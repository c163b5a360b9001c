Imports System.IO
Imports System.Net
Imports System.Threading
Imports Xunit

''' <summary>
''' Each fact runs its whole body on the one STA thread started below, so the default-instance
''' forms, their handles and the WinForms timers all belong to the thread that pumps their messages.
''' </summary>
Public Class SetupTests

    ' The forms live on one thread, as in the program, which takes back the download's events as
    ' Application.Run would; each test starts from new default instances.
    Private Shared ReadOnly work As New Concurrent.BlockingCollection(Of Action)

    ''' <summary>
    ''' This runs once, before the class is first used; the thread it starts lives for the whole
    ''' test run and takes queued bodies one at a time, in the order they were added.
    ''' </summary>
    Shared Sub New()
        Dim ui As New Thread(Sub()
                                 ' With this context installed, async callbacks started by a form
                                 ' are posted back to this thread, where DoEvents in PumpUntil or
                                 ' a modal loop runs them.
                                 SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
                                 ' GetConsumingEnumerable blocks while the queue is empty and
                                 ' never ends, since nothing calls CompleteAdding, so the loop
                                 ' simply waits for the next test.
                                 For Each test In work.GetConsumingEnumerable()
                                     test()
                                 Next
                             End Sub)
        ' Marking the thread as background stops this endless loop from keeping the test process
        ' alive after the last test.
        ui.IsBackground = True
        ' WinForms needs a single-threaded apartment, and the apartment state can only be set
        ' before Start.
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
    End Sub

    ''' <summary>
    ''' The calling test thread blocks until the body has run on the UI thread, so xUnit sees each
    ''' fact finish in order.
    ''' </summary>
    Private Shared Sub OnUiThread(ByVal test As Action)
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEventSlim()
        work.Add(Sub()
                     Try
                         ' Clearing the default instances makes the next access build fresh forms,
                         ' so a hidden frmStart or a finished frmINS left by an earlier test
                         ' cannot leak into this one.
                         WindowsApplication1.My.MyProject.Forms.frmStart = Nothing
                         WindowsApplication1.My.MyProject.Forms.frmINS = Nothing
                         test()
                     Catch ex As Exception
                         failure = ex
                     End Try
                     ' Set sits after the Try block, so the waiter is released whether the body
                     ' passed or threw.
                     done.Set()
                 End Sub)
        done.Wait()
        ' Capture keeps the stack trace from the UI thread, so the failure points at the assert
        ' that failed and not at this line.
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ' Accepts the licence, ticks the desktop shortcut on the options page and starts the download.
    Private Shared Sub StartDownloadWithShortcut(ByVal f As WindowsApplication1.frmStart)
        f.Show()
        f.chkAccept.Checked = True
        f.cmdAvanti.PerformClick()
        ' chkDesk only becomes visible after the first click, so it is ticked between the two
        ' clicks.
        f.chkDesk.Checked = True
        f.cmdAvanti.PerformClick()
    End Sub

    ' Takes back the forms' events, as Application.Run would, until done holds or a minute passes.
    Private Shared Sub PumpUntil(ByVal done As Func(Of Boolean))
        ' The wall-clock limit stops a hung download from blocking the shared thread, and every
        ' later test, for good; on timeout the loop just ends and the asserts report the state
        ' that was reached.
        Dim limit = DateTime.Now.AddSeconds(60)
        Do While Not done() AndAlso DateTime.Now < limit
            ' DoEvents dispatches queued messages, timer ticks and posted callbacks, and Sleep
            ' keeps the loop from spinning between them.
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    <Fact>
    Public Sub StartShowsLicencePageCentred()
        OnUiThread(Sub()
                       Dim f = WindowsApplication1.My.MyProject.Forms.frmStart
                       f.Show()
                       Application.DoEvents()
                       Dim area = Screen.FromControl(f).WorkingArea
                       Assert.Equal("""PressTheDoor"" Setup", f.Text)
                       ' This compares the centre of the form with the centre of the working area,
                       ' with integer halves and up to 2 pixels of rounding allowed: an area 1920
                       ' wide at Left 0 has centre 960, and a 500-wide form at Left 710 has centre
                       ' 710 + 250 = 960, a difference of 0.
                       Assert.InRange(f.Left + f.Width \ 2 - (area.Left + area.Width \ 2), -2, 2)
                       Assert.InRange(f.Top + f.Height \ 2 - (area.Top + area.Height \ 2), -2, 2)
                       Assert.Equal(New Drawing.Size(169, 300), f.PictureBox1.Image.Size)
                       Assert.Contains("CONTRATTO DI LICENZA", f.txtLicenza.Text)
                       Assert.True(f.chkAccept.Visible)
                       Assert.False(f.cmdAvanti.Enabled)
                    End Sub)
    End Sub

    <Fact>
    Public Sub AccettoEnablesAndDisablesAvanti()
        OnUiThread(Sub()
                       Dim f = WindowsApplication1.My.MyProject.Forms.frmStart
                       f.Show()
                       Assert.False(f.cmdAvanti.Enabled)
                       f.chkAccept.Checked = True
                       Assert.True(f.cmdAvanti.Enabled)
                       f.chkAccept.Checked = False
                       Assert.False(f.cmdAvanti.Enabled)
                    End Sub)
    End Sub

    <Fact>
    Public Sub FirstAvantiShowsOptionsPage()
        OnUiThread(Sub()
                       Dim forms = WindowsApplication1.My.MyProject.Forms
                       Dim f = forms.frmStart
                       f.Show()
                       f.chkAccept.Checked = True
                       f.cmdAvanti.PerformClick()
                       Assert.False(f.txtLicenza.Visible)
                       Assert.False(f.chkAccept.Visible)
                       Assert.True(f.lblPercorso.Visible)
                       Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.Personal), f.lblperc.Text)
                       Assert.True(f.chkDesk.Visible)
                       Assert.True(f.chkAvvia.Visible)
                       Assert.False(forms.frmINS.Visible)
                    End Sub)
    End Sub

    <Fact>
    Public Sub SecondAvantiDownloadsMakesShortcutAndShowsFinishPage()
        OnUiThread(Sub()
                       Dim forms = WindowsApplication1.My.MyProject.Forms
                       Dim f = forms.frmStart
                       ' A random folder under the temp path keeps runs apart, and it is where the
                       ' exe is looked for later.
                       f.perc = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
                       Directory.CreateDirectory(f.perc)
                       Dim link = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), "PressTheDoor.lnk")
                       ' File.Delete does nothing when the file is absent, and clearing it here
                       ' means the link read later was written by this run.
                       File.Delete(link)
                       StartDownloadWithShortcut(f)
                       Assert.True(forms.frmINS.Visible)
                       Assert.False(f.Visible)
                       PumpUntil(Function() forms.frmINS.stato <> 0)
                       ' The same address is fetched again, so the saved file must match the
                       ' served bytes exactly.
                       Dim served = New WebClient().DownloadData("http://ptd.example/ptd/pressthedoor.exe")
                       Assert.Equal(served, File.ReadAllBytes(Path.Combine(f.perc, "PressTheDoor.exe")))
                       Assert.Equal(100, forms.frmINS.ProgressBar1.Value)
                       Assert.EndsWith("MB", forms.frmINS.lblcapienza.Text)
                       ' The shortcut is saved as plain text lines of the form TargetPath=…, so
                       ' the expected line joins perc, a backslash and the exe name.
                       Assert.Contains("TargetPath=" & f.perc & "\PressTheDoor.exe", File.ReadAllLines(link))
                       Assert.False(forms.frmINS.Visible)
                       Assert.True(f.lblFine.Visible)
                       Assert.Equal("&Esci", f.cmdAvanti.Text)
                    End Sub)
    End Sub

    <Fact>
    Public Sub FailedDownloadShowsMessageAndInstallsNothing()
        OnUiThread(Sub()
                       Dim forms = WindowsApplication1.My.MyProject.Forms
                       Dim f = forms.frmStart
                       ' Unlike the success test, this folder is not created.
                       f.perc = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
                       Dim link = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), "PressTheDoor.lnk")
                       File.Delete(link)
                       Dim boxes = 0
                       ' A message box runs its own modal loop on this thread, so these ticks
                       ' still fire while it is open; each window other than the two forms is
                       ' counted and closed.
                       Dim closer As New Windows.Forms.Timer With {.Interval = 50}
                       AddHandler closer.Tick, Sub()
                                                   For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(o) o IsNot f AndAlso o IsNot forms.frmINS).ToList()
                                                       boxes += 1
                                                       box.Close()
                                                   Next
                                               End Sub
                       closer.Start()
                       StartDownloadWithShortcut(f)
                       ' Stops at the first closed box or when stato leaves 0, whichever comes
                       ' first.
                       PumpUntil(Function() boxes <> 0 OrElse forms.frmINS.stato <> 0)
                       closer.Stop()
                       Assert.Equal(1, boxes)
                       Assert.Equal(0, forms.frmINS.stato)
                       Assert.False(File.Exists(link))
                       Assert.False(f.Visible)
                    End Sub)
    End Sub
End Class
