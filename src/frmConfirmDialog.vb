''' <summary>
''' Asks a yes/no question: lblMsg holds the question, lvData what it concerns. ShowDialog answers
''' DialogResult.Yes or DialogResult.No through the buttons' DialogResult.
''' </summary>
Public Class frmConfirmDialog
End Class
