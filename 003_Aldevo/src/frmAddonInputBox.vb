''' <summary>
''' Declares a friend class with no members, fields or behaviour.
''' </summary>
Friend Class frmAddonInputBox


End Class
