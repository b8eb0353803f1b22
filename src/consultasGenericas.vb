''' <summary>
''' Declares the public class consultasGenericas, which contains no members.
''' </summary>
Public Class consultasGenericas

End Class
