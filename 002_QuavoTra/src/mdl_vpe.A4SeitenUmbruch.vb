' Closes an A4 report page by printing the page number and a continuation note below the content,
' breaking the page, and advancing the module's page counter.
Partial Module mdl_vpe

    Function DruckeA4SeitenUmbruch(VPEREPORT As IDEALSoftware.VpeProfessional.VpeControl, Rand_Links As Double, RenderHoehe As Double) As Double
        VPEREPORT.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
        ' Both boxes share position and width 19, so only alignment separates the number (left)
        ' from the note (right) on one line.
        VPEREPORT.WriteBox(Rand_Links, RenderHoehe + 0.4, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Seite " & Seitennummer.ToString)
        VPEREPORT.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
        VPEREPORT.WriteBox(Rand_Links, RenderHoehe + 0.4, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Fortsetzung nächste Seite >>>>")
        VPEREPORT.PageBreak()
        ' Advance only after the break, so the next page prints the following number.
        Seitennummer = Seitennummer + 1
        DruckeA4SeitenUmbruch = 1.5 'Für Ausweisung der Linie 0.1 über der Seitenzahl

    End Function

End Module
