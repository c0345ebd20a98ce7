Namespace My
    Partial Friend Class MyApplication

        ''' <summary>
        ''' With a custom Sub Main, My.Application is a console application base, which lacks the
        ''' DoEvents that the form's long loops call; this hands on to the window message pump.
        ''' </summary>
        Public Sub DoEvents()
            System.Windows.Forms.Application.DoEvents()
        End Sub

    End Class

End Namespace
