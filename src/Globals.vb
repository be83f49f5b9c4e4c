Friend NotInheritable Class Globals

    ' Set by ThisAddIn when Excel starts the add-in.
    Friend Shared ThisAddIn As ThisAddIn

End Class
