''' <summary>
''' Starts frmQuote when the first argument is exactly quote, else frmMain.
''' </summary>
Module Program

    Sub Main(ByVal args() As String)
        If args.Length > 0 AndAlso args(0) = "quote" Then
            Application.Run(New frmQuote)
        Else
            Application.Run(New frmMain)
        End If
    End Sub

End Module
