''' <summary>
''' Modal warning shown by OK in ToolCodes when "adjust diameters" is on. Yes goes on to replace
''' each diameter by its closest one, No goes back; the caller reads chkDoNotShowAgain either way.
''' </summary>
Public Class ConfirmSaveOfClosestDiameters

End Class
