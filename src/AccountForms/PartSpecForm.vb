' Declares part of a Windows Forms form class that holds three private integer fields.
Namespace AccountForms
Partial Class PartSpecForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Like the next two fields, this starts at zero until something assigns it.
    ''' </summary>
    Private state1 As Integer
    Private state2 As Integer
    Private state3 As Integer

End Class
End Namespace
