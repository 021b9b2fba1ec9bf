' Reads the Category and CategoryType lookup tables through OLE DB adapters, in read-only forms
' for lists and in updateable forms for editing. Each form keeps its own adapter and DataSet in
' fields, so a load such as CategoryOnlyUpdateableDS must run before the matching Update method,
' which writes back the same table object. For the updateable loads, a command builder generates
' the insert, update and delete statements from their select.
Option Strict On
Option Explicit On
Imports System.Data.OleDb
Public Class Category
    Dim conn As New OleDbConnection
    Dim daCategory As New OleDbDataAdapter
    Dim daCategoryType As New OleDbDataAdapter
    Dim ds As New DataSet

    'only updateable categorytype stuff
    Dim daCategoryTypeOnlyUpdateable As New OleDbDataAdapter
    Dim dsCategoryTypeOnlyUpdateable As New DataSet

    'only updateable category stuff
    Dim daCategoryOnlyUpdateable As New OleDbDataAdapter
    Dim dsCategoryOnlyUpdateable As New DataSet

    'only updateable MEMBER category stuff
    Dim daMember As New OleDbDataAdapter
    Dim dsMember As New DataSet

    ''' <summary>
    ''' Fills one shared DataSet with two tables, CategoryType and Category. A failure filling
    ''' CategoryType propagates to the caller, while a failure filling Category is only logged and
    ''' the DataSet is returned without Category rows.
    ''' </summary>
    Public Function CategoryDS() As DataSet
        'We need to create two datatables in one dataset
        Dim sCommand As String
        'do the CategoryType stuff
        sCommand = "select CategoryType, Description " & _
        "from CategoryType order by CategoryType"

        conn.ConnectionString = Utility.MARSConnectionString

        ds.Clear()

        Dim cmCommand As OleDbCommand

        cmCommand = New OleDbCommand With {.Connection = conn, _
                                            .CommandType = CommandType.Text,
                                            .CommandText = sCommand}

        daCategoryType.SelectCommand = cmCommand
        daCategoryType.Fill(ds, "CategoryType")


        'Now do the Category stuff
        sCommand = "select Category, Description, Comments, CategoryType, " & _
                "AccountNumber, MaximumCapacity, StartDate, Status, " & _
                "Category & ' - ' & Description as CatDescription " & _
                "from Category " & _
                " order by Category "


        cmCommand = New OleDbCommand

        cmCommand.Connection = conn
        cmCommand.CommandText = sCommand
        cmCommand.CommandType = CommandType.Text

        daCategory.SelectCommand = cmCommand
        Try
            daCategory.Fill(ds, "Category")
        Catch ex As Exception
            Utility.PostErrorLog("C101", "Unable to obtain Activity codes: " & ex.Message, "Category", "CategoryDS")
        End Try


        Return ds

    End Function

    ''' <summary>
    ''' Returns only categories whose CategoryType is Membership and whose Status is A. An
    ''' OleDbException is logged and the DataSet comes back empty, while other exceptions reach the
    ''' caller.
    ''' </summary>
    Public Function MemberCategoryDS() As DataSet
        Dim sCommand As String

        conn.ConnectionString = Utility.MARSConnectionString

        dsMember.Clear()

        sCommand = "select Category, Description, Comments, CategoryType, " & _
               "AccountNumber, MaximumCapacity, StartDate, Status, " & _
               "Category & ' - ' & Description as CatDescription  from Category where " & _
               "CategoryType = 'Membership' and Status = 'A' " & _
               "order by Category"


        Dim cmCommand As OleDbCommand

        cmCommand = New OleDbCommand
        cmCommand.Connection = conn
        cmCommand.CommandText = sCommand
        cmCommand.CommandType = CommandType.Text

        daMember.SelectCommand = cmCommand
        Try
            daMember.Fill(dsMember, "Category")
        Catch ex As OleDbException
            Utility.PostErrorLog("C102", "Unable to obtain member categories: " & ex.Message, "Category", "MemberCategoryDS")
        End Try


        Return dsMember

    End Function
    Public Function CategoryTypeOnlyUpdateableDS() As DataSet
        Dim sCommand As String
        Dim cmCommand As OleDbCommand
        Dim cb As OleDbCommandBuilder
        'do the CategoryType stuff
        sCommand = "select CategoryType, Description " & _
        "from CategoryType order by CategoryType"


        conn.ConnectionString = Utility.MARSConnectionString

        dsCategoryTypeOnlyUpdateable.Clear()

        cmCommand = New OleDbCommand
        cmCommand.Connection = conn
        cmCommand.CommandText = sCommand
        cmCommand.CommandType = CommandType.Text

        daCategoryTypeOnlyUpdateable.SelectCommand = cmCommand

        ' No quote prefix or suffix is set here, unlike the builders in the Activity class.
        cb = New OleDbCommandBuilder(daCategoryTypeOnlyUpdateable)

        daCategoryTypeOnlyUpdateable.InsertCommand = cb.GetInsertCommand
        daCategoryTypeOnlyUpdateable.DeleteCommand = cb.GetDeleteCommand
        daCategoryTypeOnlyUpdateable.UpdateCommand = cb.GetUpdateCommand

        daCategoryTypeOnlyUpdateable.Fill(dsCategoryTypeOnlyUpdateable, "CategoryType")

        Return dsCategoryTypeOnlyUpdateable

    End Function

    ''' <summary>
    ''' Returns True after a successful Update. After logging any exception, it returns the Boolean
    ''' default False.
    ''' </summary>
    Public Function UpdateCategoryTypeOnlyUpdateableDS() As Boolean

        Try
            daCategoryTypeOnlyUpdateable.Update(dsCategoryTypeOnlyUpdateable.Tables("CategoryType"))
            Return True
        Catch ex As Exception
            Utility.PostErrorLog("C301", "Unable to update activity types: " & ex.Message,
                                 "Category", "UpdateCategoryTypeOnlyUpdateableDS")
        End Try


    End Function
    Public Function CategoryOnlyUpdateableDS() As DataSet
        Dim sCommand As String
        Dim cmCommand As OleDbCommand
        Dim cb As OleDbCommandBuilder
        ' Unlike CategoryDS, this select has no computed CatDescription column, so every selected
        ' column maps to a column of Category for the generated statements.
        sCommand = "select C.Category, C.Description, C.Comments, C.CategoryType, " & _
                "C.AccountNumber, C.MaximumCapacity, C.StartDate, C.Status " & _
                "from Category C order by C.Category"

        conn.ConnectionString = Utility.MARSConnectionString

        dsCategoryOnlyUpdateable.Clear()

        cmCommand = New OleDbCommand
        cmCommand.Connection = conn
        cmCommand.CommandType = CommandType.Text
        cmCommand.CommandText = sCommand

        daCategoryOnlyUpdateable.SelectCommand = cmCommand

        cb = New OleDbCommandBuilder(daCategoryOnlyUpdateable)

        daCategoryOnlyUpdateable.InsertCommand = cb.GetInsertCommand
        daCategoryOnlyUpdateable.DeleteCommand = cb.GetDeleteCommand
        daCategoryOnlyUpdateable.UpdateCommand = cb.GetUpdateCommand

        ' The table name CategoryTable must match the name UpdateCategoryOnlyUpdateableDS looks
        ' up.
        daCategoryOnlyUpdateable.Fill(dsCategoryOnlyUpdateable, "CategoryTable")

        Return dsCategoryOnlyUpdateable

    End Function
    ''' <summary>
    ''' Writes back the edits made to the table from CategoryOnlyUpdateableDS. It returns True on
    ''' success, and False after logging any exception.
    ''' </summary>
    Public Function UpdateCategoryOnlyUpdateableDS() As Boolean
        Try
            daCategoryOnlyUpdateable.Update(dsCategoryOnlyUpdateable.Tables("CategoryTable"))
            Return True
        Catch ex As Exception
            Utility.PostErrorLog("C501", "Unable to update activity codes: " & ex.Message, "Category", "UpdateCategoryOnlyUpdateableDS")
        End Try


    End Function

End Class
