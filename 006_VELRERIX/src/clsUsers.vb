Option Strict Off
Option Explicit On

''' <summary>
''' Wraps a Visual Basic Collection of clsUser objects. Indexes start at 1, and keys are strings
''' compared without regard to case, so two keys that differ only in case count as duplicates.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsUsers")> Public Class clsUsers
    '---------------------------------------------------------------------------------------
    ' Module    : clsUsers
    ' DateTime  : 11/09/2009 13:09
    ' Purpose   : Collection Class to control the class clsUser objects
    '---------------------------------------------------------------------------------------

    Private Const mstr_MODULE_NAME As String = "clsUsers"

    '--- mcolUser maintains the collection of user objects
    Private mcolUser As Collection

    Public ReadOnly Property CollectionObj() As Collection
        '---------------------------------------------------------------------------------------
        ' Module    : clsUsers
        ' DateTime  : 11/09/2009 13:09
        ' Purpose   : allows the users to access the collection object
        '---------------------------------------------------------------------------------------

        Get

            ' Hands out the live internal collection, not a copy, so anything added or removed
            ' through it changes this object's contents directly.
            CollectionObj = mcolUser

        End Get
    End Property


    ''' <summary>
    ''' Creates a new clsUser, stores it and returns it, so the caller fills in its fields
    ''' afterwards.
    ''' </summary>
    Public Function Add(Optional ByVal vstrKey As String = "") As clsUser
        '---------------------------------------------------------------------------------------
        ' Module    : clsUsers
        ' DateTime  : 11/09/2009 13:14
        ' Purpose   : Allows the user to create a new object of class type clsUser
        '---------------------------------------------------------------------------------------

        On Error GoTo RaiseError

        Dim objNewMember As clsUser
        objNewMember = New clsUser

        With objNewMember
            ' A key of Nothing also has length zero, so that object is stored without a key and
            ' can then be reached only by index.
            If Len(vstrKey) = 0 Then
                mcolUser.Add(objNewMember)
            Else
                ' A key already in use raises an error, and the new object is not stored.
                mcolUser.Add(objNewMember, vstrKey)
            End If

            Add = objNewMember
            objNewMember = Nothing
        End With

        Exit Function

RaiseError:
        With Err
            ' Source is rewritten only when it equals this assembly's name, so an error raised by
            ' another component keeps its own source.
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsUsers.Add"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Accepts either a 1-based index or a string key. An unknown key or an index out of range
    ''' raises an error.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsUser
        '---------------------------------------------------------------------------------------
        ' Module    : clsUsers
        ' DateTime  : 11/09/2009 13:14
        ' Purpose   : This property allows you to refer to a particular element in the
        '             collection by using the syntax Var.Item(xxx), where xxx is the index number
        '---------------------------------------------------------------------------------------

        Get

            Return CType(mcolUser.Item(vvntIndexOrKey), clsUser)

        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        '---------------------------------------------------------------------------------------
        ' Module    : clsUsers
        ' DateTime  : 11/09/2009 13:14
        ' Purpose   : used when retrieving the number of elements in the collection.
        '             Syntax: Debug.Print x.Count
        '---------------------------------------------------------------------------------------

        Get

            Return (mcolUser.Count)

        End Get
    End Property


    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        '---------------------------------------------------------------------------------------
        ' Module    : clsUsers
        ' DateTime  : 11/09/2009 13:14
        ' Purpose   : used when removing an element from the collection.
        '             vvntIndexOrKey contains either the Index or Key, which is why
        '             the data type is Object. Syntax: x.Remove(xyz)
        '---------------------------------------------------------------------------------------

        mcolUser.Remove(vvntIndexOrKey)

    End Sub

    Public Sub Clear()
        '---------------------------------------------------------------------------------------
        ' Module    : clsUsers
        ' DateTime  : 11/09/2009 13:14
        ' Purpose   : Clear the collection object
        '---------------------------------------------------------------------------------------

        '--- Loop through collection backwards and remove each item
        Dim lngCounter As Integer
        ' Removing from the end keeps the lower indexes in place. Counting upwards would shift
        ' items down and skip or run past them.
        For lngCounter = mcolUser.Count To 1 Step -1
            mcolUser.Remove(lngCounter)
        Next

    End Sub


    Private Sub Class_Initialize_Renamed()
        '---------------------------------------------------------------------------------------
        ' Module    : clsUsers
        ' DateTime  : 11/09/2009 13:14
        ' Purpose   : creates the collection when this class is created
        '---------------------------------------------------------------------------------------

        mcolUser = New Collection

    End Sub


    Public Sub New()
        MyBase.New()
        ' The collection must exist before any other member is used, so it is created here.
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        '---------------------------------------------------------------------------------------
        ' Module    : clsUsers
        ' DateTime  : 11/09/2009 13:14
        ' Purpose   : destroys the collection when this class is terminated
        '---------------------------------------------------------------------------------------

        Clear()
        mcolUser = Nothing

    End Sub

End Class
