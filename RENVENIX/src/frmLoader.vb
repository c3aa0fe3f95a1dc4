''' <summary>
''' Empty internal class outside the BrasaRel namespace, distinct from BrasaRel.frmLoader despite
''' the shared name.
''' </summary>
Friend Class frmLoader

End Class
