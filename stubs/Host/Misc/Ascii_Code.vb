' Stand-in for the host's common library: the character codes the plug-in compares text with.
Namespace DRADEVIO.bt.psa.v2
    Public Enum Ascii_Code
        Ascii_Cr = 13
    End Enum
End Namespace
