Module Program
    <STAThread>
    Public Sub Main()
        ' Because the app is DPI-unaware, Windows scales the whole window as a bitmap on high-DPI
        ' screens.
        Application.SetHighDpiMode(HighDpiMode.DpiUnaware)
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        Application.Run(New Form1)
    End Sub
End Module
