''' <summary>
''' Declares a public class with no members, so its instances hold no state and have only the
''' implicit parameterless constructor.
''' </summary>
Public Class HelpPage

End Class
