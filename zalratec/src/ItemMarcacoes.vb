''' <summary>
''' Declares a class that has no members, so it holds no state and has no behavior.
''' </summary>
Class ItemMarcacoes

End Class
