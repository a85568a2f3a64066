''' <summary>
''' Tests the launcher's timed notice, its report of another running copy, and the explorer window's
''' load and save. Tests that need files call tempFolder, which points the shared Globals paths at a
''' fresh random folder for each test. The copy test runs the launcher's entry point while a timer
''' finds and closes the notice it raises.
''' </summary>
Public Class LauncherTests
    ''' <summary>Shows the notice as the launcher does and returns how long it stayed open.</summary>
    Private Function showNotice(ByVal timeout As Integer, ByVal bPressOK As Boolean) As Double
        Dim Msg = New MessageBoxTimeout(1234, timeout)
        Msg.StartPosition = FormStartPosition.CenterScreen
        ' BeginInvoke delays the click until Shown has returned, so the click lands inside the
        ' running modal loop and closes the dialog.
        If bPressOK Then AddHandler Msg.Shown, Sub() Msg.BeginInvoke(New Action(AddressOf Msg.Controls.OfType(Of Button)().Single().PerformClick))
        Dim oWatch = Stopwatch.StartNew()
        Msg.ShowDialog()
        Return oWatch.Elapsed.TotalMilliseconds
    End Function

    <Fact>
    Public Sub NoticeClosesByItselfAfterItsTimeout()
        Dim dOpen = showNotice(500, False)
        ' A 500 ms timeout should keep the notice open for about that long; the wide upper bound
        ' allows for a slow machine.
        Assert.InRange(dOpen, 400, 8000)
    End Sub

    <Fact>
    Public Sub NoticeClosesOnOK()
        Assert.InRange(showNotice(10000, True), 0, 5000)
    End Sub

    <Fact>
    Public Sub NoticeNamesTheOtherCopyEvenWhenThisOneIsListedFirst()
        ' A copy started after this one gets a higher id, so a list in id order puts this one first.
        Dim sName = IO.Path.GetFileNameWithoutExtension(Process.GetCurrentProcess().MainModule.ModuleName)
        Dim sOther = IO.Path.Combine(tempFolder(), sName)
        ' The copy runs under the same module name as the test process, so the launcher sees it as
        ' another copy, and the argument 60 keeps it alive for a minute.
        IO.File.Copy("/bin/sleep", sOther)
        Dim sShown As String = Nothing
        ' The timer ticks every 100 ms on the launcher's message loop, reads the notice's PID line
        ' and then closes the notice.
        Using oOther = Process.Start(sOther, "60"), oTimer As New Timer With {.Interval = 100}
            AddHandler oTimer.Tick, Sub()
                                        For Each oMsg In Application.OpenForms.OfType(Of MessageBoxTimeout)().ToList()
                                            oTimer.Stop()
                                            sShown = oMsg.Controls.OfType(Of Label)().First(Function(l) l.Text.Contains("PID")).Text
                                            oMsg.Controls.OfType(Of Button)().Single().PerformClick()
                                        Next
                                    End Sub
            oTimer.Start()
            ' Runs the launcher's Main with an empty argument array.
            GetType(MessageBoxTimeout).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
            oOther.Kill()
            Assert.EndsWith("PID: " & oOther.Id, sShown)
        End Using
    End Sub

    Private Function tempFolder() As String
        ' The trailing separator matters because the code under test appends file names straight
        ' onto these paths.
        Dim sFolder = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName()) & IO.Path.DirectorySeparatorChar
        IO.Directory.CreateDirectory(sFolder)
        gsTreeFolderPath = sFolder
        gsOutputPath = sFolder & "Output" & IO.Path.DirectorySeparatorChar
        gsDefaultOutCmdFileName = "OUTCommandConfig.xml"
        Return sFolder
    End Function

    <Fact>
    Public Sub SaveWritesTheCheckedNodeByItsPath()
        IO.File.WriteAllText(tempFolder() & "InterfaceTree.xml", "<Tree><Interface name=""A""><Interface name=""B"" /></Interface></Tree>")
        Tree_Interface.loadInterfaceTreeFromFile()
        Using oDialog As New cOUT_Automation_Explorer_Dialog(True, True)
            oDialog.Show()
            ' Checks B under A; FullPath joins the node names with the view's default backslash,
            ' which gives A\B.
            oDialog.Controls.OfType(Of TreeView)().Single().Nodes(0).Nodes(0).Checked = True
            oDialog.Controls.OfType(Of Button)().Single().PerformClick()
        End Using
        Dim oSaved = XElement.Load(gsOutputPath & gsDefaultOutCmdFileName)
        Assert.Equal({"A\B"}, oSaved.Elements().Select(Function(e) CStr(e.Attribute("path"))))
    End Sub

    <Fact>
    Public Sub MissingTemplateGivesAnEmptyTreeAndTheWindowStillBuilds()
        tempFolder()
        Tree_Interface.loadInterfaceTreeFromFile()
        Assert.Empty(Tree_Interface.InterfaceTreeNodes)
        Using oDialog As New cOUT_Automation_Explorer_Dialog(True, False)
            Assert.Empty(oDialog.Controls.OfType(Of TreeView)().Single().Nodes)
            Assert.False(oDialog.Controls.OfType(Of Button)().Single().Enabled)
        End Using
    End Sub
End Class
