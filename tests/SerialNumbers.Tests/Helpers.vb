Imports System.IO
Imports System.Reflection
Imports Xunit

' The jobs share the working folder, the registry and the forms' thread, so tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Helpers

    ''' <summary>
    ''' Moves into a new working folder that holds an empty SerialNumbers.snd, as the build leaves it.
    ''' </summary>
    Sub UseFreshFolder()
        Dim Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Folder)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Empty.snd"), Path.Combine(Folder, "SerialNumbers.snd"))
        Environment.CurrentDirectory = Folder
    End Sub

    ''' <summary>
    ''' Once a form of the named type is shown (a dialog or a message box), hands it to Answer.
    ''' </summary>
    Sub WhenShown(ByVal TypeName As String, ByVal Answer As Action(Of Form))
        Dim Poll As New Timer With {.Interval = 200}
        AddHandler Poll.Tick, Sub()
                                  For Each Shown As Form In Application.OpenForms
                                      If Shown.GetType().Name = TypeName AndAlso Shown.Visible Then
                                          Poll.Stop()
                                          Answer(Shown)
                                          Exit For
                                      End If
                                  Next
                              End Sub
        Poll.Start()
    End Sub

    ''' <summary>
    ''' Answers the next message box with Result and returns a list that receives its text.
    ''' </summary>
    Function AnswerMessage(ByVal Result As DialogResult) As List(Of String)
        Dim Texts As New List(Of String)
        WhenShown("MessageBoxForm", Sub(Box)
                                        Texts.Add(CStr(Field(Box, "msgbox_text")))
                                        Box.DialogResult = Result
                                    End Sub)
        Return Texts
    End Function

    ''' <summary>
    ''' Reads a private field of a control of the Windows Forms library, declared on its type or a base type.
    ''' </summary>
    Function Field(ByVal Target As Object, ByVal Name As String) As Object
        Dim Declaring As Type = Target.GetType()
        Do While Declaring.GetField(Name, BindingFlags.NonPublic Or BindingFlags.Instance) Is Nothing
            Declaring = Declaring.BaseType
        Loop
        Return Declaring.GetField(Name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Target)
    End Function

    ''' <summary>
    ''' Runs a private method of a form; an event handler gets the form as its sender.
    ''' </summary>
    Sub Raise(ByVal Target As Object, ByVal Name As String)
        Dim Method As MethodInfo = Target.GetType().GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance)
        Method.Invoke(Target, If(Method.GetParameters().Length = 0, Nothing, New Object() {Target, EventArgs.Empty}))
    End Sub

End Module

''' <summary>
''' A test class that inherits this leaves the program's stored start-up option, splash wait and
''' registration key as it found them: each is put back after the test, or deleted if it was absent.
''' </summary>
Public MustInherit Class KeepsStoredSettings
    Implements IDisposable

    Private Const StoredKey As String = "Software\\Galleria Computer Solutions\\Serial Numbers"
    Private ReadOnly Found As New Dictionary(Of String, Object)

    Protected Sub New()
        Dim Key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(StoredKey)
        For Each Name As String In {"Startup Data", "Startup Data 2", "Reg Key"}
            Found(Name) = If(Key Is Nothing, Nothing, Key.GetValue(Name))
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dim Key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(StoredKey, True)
        If Key Is Nothing Then Return
        For Each Stored As KeyValuePair(Of String, Object) In Found
            If Stored.Value Is Nothing Then
                Key.DeleteValue(Stored.Key, False)
            Else
                Key.SetValue(Stored.Key, Stored.Value)
            End If
        Next
    End Sub

End Class
