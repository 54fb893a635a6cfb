''' <summary>
''' Progress of a transfer with the unit. The caller shows it modeless, updates Label2 (task),
''' Label1 (step) and ProgressBar1, polls DialogResult for Abort (中止) between steps and closes it.
''' </summary>
Public Class ProgDialog

End Class
