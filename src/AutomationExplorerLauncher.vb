Class AutomationExplorerLauncher

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment for its dialogs and clipboard access.
    ''' </summary>
    <STAThreadAttribute()> _
    Public Shared Sub Main(ByVal CmdArgs As String())

        ' See if a copy of this is already running:
        Dim thisFullName As String = System.Diagnostics.Process.GetCurrentProcess().MainModule.ModuleName
        'Deals with when we run it in visual studio, it appends a.vshost to the name
        Dim thisName As String = System.IO.Path.GetFileNameWithoutExtension(thisFullName).Replace(".vshost", "")
        ' The returned list includes this process too, so more than one entry means another copy
        ' is running.
        Dim processes() As System.Diagnostics.Process = System.Diagnostics.Process.GetProcessesByName(thisName)
        ' More than one process with the same name. Alert user that it is running:
        If (processes.Length > 1) Then

            Dim Msg = New MessageBoxTimeout(processes.First(Function(p) p.Id <> System.Diagnostics.Process.GetCurrentProcess().Id).Id, 10000)
            Msg.StartPosition = FormStartPosition.CenterScreen
            ' Blocks until OK or the timeout closes the notice; Main then returns and the tool
            ' never starts.
            Msg.ShowDialog()
        Else
            ' Must run before any form or control is created to take effect.
            Application.EnableVisualStyles()
            'Setup Globals prior to program start
            gsEmmiConfigPath = Application.StartupPath() + "\EmmiCommConfig.xml"
            gsSerialConfigPath = Application.StartupPath() + "\HciCommConfig.xml"
            gsAdbConfigPath = Application.StartupPath() + "\AdbCommConfig.xml"
            gsBtcliConfigPath = Application.StartupPath() + "\BtcliCommConfig.xml"
            gsTreeFolderPath = Application.StartupPath() + "\Automation Explorer Templates\"
            gsCSRUSB_ConfigPath = Application.StartupPath() + "\CSRUSBCommConfig.xml"
            gsCSRSPI_ConfigPath = Application.StartupPath() + "\CSRSPICommConfig.xml"
            gsCSRUE_ConfigPath = Application.StartupPath() + "\CSRUECommConfig.xml"
            gsSSH_ConfigPath = Application.StartupPath() + "\SSHCommConfig.xml"
            Tree_Interface.loadInterfaceTreeFromFile()
            gsOutputPath = System.Windows.Forms.Application.StartupPath() & "\Output\"
            gsDefaultOutCmdFileName = "OUTCommandConfig.xml"


            Dim oAutoExplorer = New _welreto.ute.cOUT_Automation_Explorer_Dialog(True, True)
            oAutoExplorer.ShowInTaskbar = True
            ' Blocks in the message loop until the main dialog closes.
            Application.Run(oAutoExplorer)
        End If

    End Sub


End Class
