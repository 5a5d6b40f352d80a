Module Program
    Sub Main()
        ' libgdiplus opens and closes the X display when it starts; an X server can drop a connection
        ' opened right after that, so WinForms connects a moment later.
        Dim gdiPlusStarted = SystemFonts.DefaultFont
        Threading.Thread.Sleep(100)
        Application.Run(New frmOperateRecord)
    End Sub
End Module
