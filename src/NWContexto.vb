' Reads Northwind products, employees and customers through LINQ to SQL and inserts a new order
' inside a transaction, with each method opening its own NorthwindDataContext.
Imports System.Data.Linq
Imports System.Transactions
Imports System.Linq

Public Class NWContexto

    Public Function GetProdutoPorID(productID As Integer) As Product
        Dim meuDC As New NorthwindDataContext
        ' Returns Nothing when no product has the given ID.
        Return meuDC.Products.Where(Function(prod) prod.ProductID = productID).FirstOrDefault
    End Function

    Public Function GetFuncionarios() As List(Of Employee)
        Dim meuDC As New NorthwindDataContext
        Return (From func As Employee In meuDC.Employees).ToList
    End Function

    Public Function GetClientes() As List(Of Customer)
        Dim meuDC As New NorthwindDataContext
        Return (From cli As Customer In meuDC.Customers).ToList
    End Function

    Public Shared Function SalvarPedido(novoPedido As Order) As Integer
        Dim meuDC As New NorthwindDataContext
        Using scope As New TransactionScope
            meuDC.Orders.InsertOnSubmit(novoPedido)
            Try
                meuDC.SubmitChanges()
                scope.Complete()
            Catch ex As Exception
                ' A failed submit leaves the scope uncompleted, so the transaction rolls back and
                ' the caller gets -1 instead of an order ID.
                Return -1
            End Try
        End Using

        Return novoPedido.OrderID
    End Function
End Class
