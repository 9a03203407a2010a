' Stand-in for the part of the VB6 compatibility library (Microsoft.VisualBasic.Compatibility)
' that prironex calls; that library is not to be had here. Converts with the screen's real DPI,
' 1440 twips an inch.
Namespace Microsoft.VisualBasic.Compatibility.VB6
    Public Module Support
        Private Function Dpi() As System.Drawing.SizeF
            Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromHwnd(System.IntPtr.Zero)
                Return New System.Drawing.SizeF(g.DpiX, g.DpiY)
            End Using
        End Function

        Public Function TwipsToPixelsX(ByVal X As Double) As Double
            Return X * Dpi().Width / 1440
        End Function

        Public Function TwipsToPixelsY(ByVal Y As Double) As Double
            Return Y * Dpi().Height / 1440
        End Function

        Public Function PixelsToTwipsX(ByVal X As Double) As Double
            Return X * 1440 / Dpi().Width
        End Function
    End Module
End Namespace
