''' <summary>
''' Starts the Windows Forms message loop with Form1 as the main window, DPI-unaware on .NET Core.
''' </summary>
Module Program
    <STAThread>
    Public Sub Main()
#If NETCOREAPP Then
        Application.SetHighDpiMode(HighDpiMode.DpiUnaware)
#End If
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        Application.Run(New Form1)
    End Sub
End Module
