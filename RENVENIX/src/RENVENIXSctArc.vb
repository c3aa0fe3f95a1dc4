''' <summary>
''' Declared outside RENVENIX.BrasaRel, so this is a separate, empty control, not the archive panel.
''' </summary>
Class RENVENIXSctArc

End Class
