' Reads two named options from the process command line into two string properties, which stay ""
' when an option is absent or has no usable value. The constructor does this once. Main checks
' jobMgrRootDir_DP to pick the root and passes defaultSettingsFile_DPNE to loadSettings. Flags
' match without regard to case, and each takes the argument right after it as its value.
Option Explicit On
Option Strict On
Option Infer Off

Public Class CommandLineArguments_cls


    Private _jobMgrRootDir_DP As String = ""
    Public Property jobMgrRootDir_DP() As String
        Get
            Return _jobMgrRootDir_DP
        End Get
        Set(ByVal value As String)
            _jobMgrRootDir_DP = value
        End Set
    End Property

    Private _defaultSettingsFile_DPNE As String = ""
    ''' <summary>
    ''' If not used it has an empty value in the field (cmd line execution )
    ''' </summary>
    ''' <value>The name includes path </value>
    ''' <returns>The name includes path </returns>
    ''' <remarks></remarks>
    Public Property defaultSettingsFile_DPNE() As String
        Get
            Return _defaultSettingsFile_DPNE
        End Get
        Set(ByVal value As String)
            _defaultSettingsFile_DPNE = value
        End Set
    End Property
    Public Sub New()

        ParseApllicationArguments()


    End Sub
    Public Sub ParseApllicationArguments()
        Dim JobMgrRootDirString As String = "-rootDir_DP"
        Dim defaultSettingsFileString As String = "-defaultSettingsFile_DPNE"
        Dim indexOfRooDirArgument_DPNE As Integer         'Find in input arguments '-rootDir_DP' 
        For Each arg As String In My.Application.CommandLineArgs
            ' IndexOf returns the first position of an equal string, so when the same argument
            ' text appears twice, both passes use the first position.
            indexOfRooDirArgument_DPNE = My.Application.CommandLineArgs.IndexOf(arg)
            ' Makes sure a following argument exists: with the args "-rootDir_DP C:\J", index 0
            ' and count 2 meet 2 >= 2, but a flag in last place fails and is skipped.
            If My.Application.CommandLineArgs.Count >= indexOfRooDirArgument_DPNE + 2 Then

                If arg.ToUpper.Equals(JobMgrRootDirString.ToUpper) Then
                    ' A following flag is not taken as a value, so "-rootDir_DP
                    ' -defaultSettingsFile_DPNE x" leaves the root "".
                    If Not My.Application.CommandLineArgs.Item(indexOfRooDirArgument_DPNE + 1).ToUpper.Equals(JobMgrRootDirString.ToUpper) AndAlso _
                        Not My.Application.CommandLineArgs.Item(indexOfRooDirArgument_DPNE + 1).ToUpper.Equals(defaultSettingsFileString.ToUpper) Then
                        jobMgrRootDir_DP = My.Application.CommandLineArgs.Item(indexOfRooDirArgument_DPNE + 1)
                    End If
                ElseIf arg.ToUpper.Equals(defaultSettingsFileString.ToUpper) AndAlso _
                    Not My.Application.CommandLineArgs.Item(indexOfRooDirArgument_DPNE + 1).ToUpper.Equals(JobMgrRootDirString.ToUpper) AndAlso _
                        Not My.Application.CommandLineArgs.Item(indexOfRooDirArgument_DPNE + 1).ToUpper.Equals(defaultSettingsFileString.ToUpper) Then
                    defaultSettingsFile_DPNE = My.Application.CommandLineArgs.Item(indexOfRooDirArgument_DPNE + 1)

                End If
            End If


        Next
    End Sub

End Class
