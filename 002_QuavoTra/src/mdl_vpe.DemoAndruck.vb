' Draws a demo notice framed by two horizontal lines across the page, starting at RenderH, and
' returns the vertical position below the block for the caller's next output.
Imports IDEALSoftware.VpeProfessional
Imports System.Drawing.Printing

Partial Module mdl_vpe
    Public Function DruckeDemoAndruck(ByVal rep As VpeControl, ByVal RenderH As Double) As Double
        RenderH = RenderH + 0.5
        rep.Line(0, RenderH, 7.2, RenderH)
        RenderH = RenderH + 0.1
        rep.WriteBox(0, RenderH, 7.2, VpeControl.VFREE, "# DEMOVERSION - BELEG UNGÜLTIG #")
        ' VFREE lets the box grow to fit the text, so nHeight supplies the height actually used;
        ' starting at RenderH 1.0, the text begins at 1.6.
        RenderH = RenderH + rep.nHeight
        RenderH = RenderH + 0.1
        rep.Line(0, RenderH, 7.2, RenderH)
        RenderH = RenderH + 0.5
        Return RenderH
    End Function

End Module
