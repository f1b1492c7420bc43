Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>
    ''' Filled by GetUserRightsByUniqueid: True only where the user's add_right is 'Y'.
    ''' </summary>
    Public Class UserRightsDto
        Public Property Add As Boolean
    End Class
End Namespace
