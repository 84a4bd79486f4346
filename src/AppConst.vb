''' <summary>
''' Fixed values shared by the database back ends.
''' </summary>
Public Module AppConst
    ''' <summary>
    ''' Columns the program adds to the login table for its own use. They are not read as table
    ''' fields; ExplainTablesFields records them as "table--column" pseudo fields instead, which
    ''' FormConfigureRegistrationLogin checks before adding them again.
    ''' </summary>
    Public ReadOnly DBExcludeFields As New List(Of String) From {"login_session_key", "email_status", "password_expire_date", "password_reset_key"}
End Module
