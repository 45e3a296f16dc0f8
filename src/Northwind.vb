Imports System.Data.Linq
Imports System.Data.Linq.Mapping

Public Class NorthwindDataContext
    Inherits DataContext

    Public Products As Table(Of Product)
    Public Employees As Table(Of Employee)
    Public Customers As Table(Of Customer)
    Public Orders As Table(Of Order)

    Public Sub New()
        ' Each new context opens its own SqlServerStandIn connection on the fixed Northwind.db
        ' file, so every context reads and writes the same database.
        MyBase.New(New SqlServerStandIn With {.ConnectionString = "Data Source=Northwind.db"})
    End Sub
End Class

<Table(Name:="Products")>
Public Class Product
    <Column> Public ProductID As Integer
End Class

<Table(Name:="Employees")>
Public Class Employee
    <Column> Public EmployeeID As Integer
End Class

<Table(Name:="Customers")>
Public Class Customer
    <Column> Public CustomerID As String
End Class

<Table(Name:="Orders")>
Public Class Order
    ''' <summary>
    ''' OrderID is flagged as database-generated, so on insert the key is read back after the row is
    ''' written instead of being sent.
    ''' </summary>
    <Column(IsPrimaryKey:=True, IsDbGenerated:=True)> Public OrderID As Integer
    <Column> Public CustomerID As String
End Class
