Module TrouverActivité
    Public Sub TrouverNoUnique()
        Dim fATTEINDRE As New frmAtteindreUnique
        ' Modal: returns only after the user closes the search dialog.
        fATTEINDRE.ShowDialog()
    End Sub
End Module
