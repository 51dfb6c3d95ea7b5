Namespace My.Resources

    ''' <summary>
    ''' The program's images. MenuStrip_BackImage is a blank placeholder.
    ''' </summary>
    Friend Module Resources

        Friend ReadOnly Property MenuStrip_BackImage As Bitmap
            Get
                Return New Bitmap(1, 1)
            End Get
        End Property

    End Module

End Namespace
