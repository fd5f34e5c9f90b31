''' <summary>
''' Shows a new frmAtteindreUnique modally and disposes it once the dialog closes.
''' </summary>
Module TrouverActivité
    Public Sub TrouverNoUnique()
        Dim fATTEINDRE As New frmAtteindreUnique
        fATTEINDRE.ShowDialog()
        fATTEINDRE.Dispose()
    End Sub
End Module
