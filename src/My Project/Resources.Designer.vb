Namespace My.Resources

    ''' <summary>
    ''' The program's own resources. The tick icon is a blank 32x32 placeholder: no art is drawn.
    ''' </summary>
    Friend Module Resources

        Friend ReadOnly Property tick_icone_7522_32() As System.Drawing.Bitmap
            Get
                Return New System.Drawing.Bitmap(32, 32)
            End Get
        End Property

    End Module
End Namespace
