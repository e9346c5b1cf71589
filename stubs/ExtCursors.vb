' Stand-in for the ExtCursors library, which no package registry serves. Lumia Splash only declares an
' ExtCursorsLink and calls none of its members.
Namespace ExtCursors
    Public Class ExtCursorsLink
        Inherits System.ComponentModel.Component
    End Class
End Namespace
