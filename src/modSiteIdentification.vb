' Blanks the site identification form by writing one empty string into each of the eight text
' fields this routine sets.
Option Explicit On
Module modSiteIdentification

    Public Sub ResetTheSiteIdentificationForm()

        Dim temptext As String
        temptext = ""

        ' Any other control on the form keeps its current value, since only these fields are
        ' reset.
        With frmSiteIdentification1
            .txtFileNumber.Text = temptext
            .txtDesignNumber.Text = temptext
            .txtCounty.Text = temptext
            .txtProject.Text = temptext
            .txtProjectNumber.Text = temptext
            .txtStructureLocation.Text = temptext
            .txtStream.Text = temptext
            .txtDesigner.Text = temptext
        End With

    End Sub

End Module
