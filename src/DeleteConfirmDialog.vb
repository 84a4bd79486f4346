''' <summary>
''' Three delete-confirmation choices: modal dialog, browser dialog or none.
''' </summary>
Public Enum DeleteConfirmDialog
    ModalConfirmDialog
    BrowserConfirmDialog
    None
End Enum
