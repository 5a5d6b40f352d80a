Module Program
    Sub Main()
        StartGdiPlus()
        Application.Run(New frmOperateRecord)
    End Sub

    ''' <summary>
    ''' libgdiplus opens and closes the X display when it starts; an X server can drop a connection
    ''' opened right after that, so WinForms, which connects next, waits a moment.
    ''' </summary>
    Friend Sub StartGdiPlus()
        Dim gdiPlusStarted = SystemFonts.DefaultFont
        Threading.Thread.Sleep(100)
    End Sub
End Module
