''' <summary>
'''     The pages that the template settings give for one event: how many it has, and for each
'''     of up to four pages its template page number, whether it waits for a time (Wait) and
'''     its duration (Dur). TemplateData.GetPages fills it.
''' </summary>
Public Class Pages
    Public Count As Integer
    Public Page(3) As Integer
    Public Wait(3) As Boolean
    Public Dur(3) As String
End Class

''' <summary>
'''     The text of each field 1 to 13 of a template page, and whether it is sent. Element 0 is
'''     not used. TemplateData.Fields fills it.
''' </summary>
Public Class ECI_Fields
    Public Field(13) As String
    Public Enabled(13) As Boolean
End Class
