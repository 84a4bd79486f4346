Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Starts the program's main window as its start does, answering the trial notice as a user would.</summary>
Public Module ProgramStart

    ''' <summary>Clicks the named button of the first open form of type T as soon as that form shows.</summary>
    Public Function AnswerWhenShown(Of T As Form)(buttonName As String) As Timer
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                For Each f As Form In Application.OpenForms
                                    If TypeOf f Is T AndAlso f.Visible Then
                                        tm.Stop()
                                        CType(f.Controls.Find(buttonName, True)(0), Button).PerformClick()
                                        Exit For
                                    End If
                                Next
                            End Sub
        tm.Start()
        Return tm
    End Function

    Public Function StartHome(Optional freshTrial As Boolean = False) As FormHome
        If freshTrial Then Registry.CurrentUser.DeleteSubKeyTree(FormHome.ProjectKeyName, False)
        Dim home As FormHome = EvvaNex.My.MyProject.Forms.FormHome
        If Not home.Visible Then
            Using AnswerWhenShown(Of FormTrialExpired)("ButtonContinue")
                home.Show()
                Application.DoEvents()
            End Using
        End If
        Return home
    End Function

End Module
