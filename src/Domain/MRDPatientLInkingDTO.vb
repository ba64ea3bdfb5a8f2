Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' One relative of the patient as the page sends it to MRDPatientLinkingBLL.Save. A removed
    ''' relative is no longer linked once saved.
    ''' </summary>
    Public Class MRDPatientLInkingDTO
        Public Property RelativePatNo As String
        Public Property Relation As String
        Public Property DataFrom As String
        Public Property EntryDate As Date
        Public Property EditDate As Date
        Public Property IsRemoved As Boolean
    End Class

End Namespace
