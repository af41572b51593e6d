Namespace My.Resources

    ''' <summary>
    ''' The program's pictures and icons. Their art is missing: each is a blank placeholder.
    ''' </summary>
    Friend Module Resources

        Friend ReadOnly clock As New Bitmap(48, 48)
        Friend ReadOnly alarm_clo_del As New Bitmap(48, 48)
        Friend ReadOnly radio_2_gray As New Bitmap(48, 48)
        Friend ReadOnly candy_clock As Icon = Icon.FromHandle(New Bitmap(16, 16).GetHicon())
        Friend ReadOnly alarm2 As Icon = Icon.FromHandle(New Bitmap(16, 16).GetHicon())

    End Module

End Namespace
