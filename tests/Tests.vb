Imports Microsoft.VisualStudio.TestTools.UnitTesting
Imports NW_Pedidos_LINQ

<TestClass>
Public Class Tests
    <TestMethod>
    Public Sub JobsRunThroughNWContexto()
        Dim contexto As New NWContexto
        Assert.AreEqual(2, contexto.GetProdutoPorID(2).ProductID)
        ' ID 0 matches no product, so the lookup is expected to give Nothing instead of throwing.
        Assert.IsNull(contexto.GetProdutoPorID(0))
        Assert.AreEqual(3, contexto.GetFuncionarios.Count)
        Assert.AreEqual(3, contexto.GetClientes.Count)
        ' A saved order borrows the first customer's ID and must give a positive result, while an
        ' order with no customer must give -1.
        Assert.IsTrue(NWContexto.SalvarPedido(New Order With {.CustomerID = contexto.GetClientes(0).CustomerID}) > 0)
        Assert.AreEqual(-1, NWContexto.SalvarPedido(New Order))
    End Sub
End Class
