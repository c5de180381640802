' Loads consumable catalogue data through ACWebSuppV8AllServices into module-level lists that the
' rest of the program reads directly. Each Get routine calls one service method and maps the first
' table of the returned DataSet, row by row, into one of the three record classes. It then either
' appends to or replaces the matching shared list. Failures are passed to WriteAClog and leave
' that list as it was. Item and filter loads build up across calls, search results are
' de-duplicated by Cons_Id, and the button list is swapped whole, while SetupConsuambleTables
' separately builds an empty basket table.
Namespace Dalnoren.Consumables
    Module ConsumableGlobals
        ''' <summary>
        ''' ConsumableTables is Nothing until SetupConsuambleTables runs, and each run of it
        ''' replaces the whole DataSet, dropping any basket rows.
        ''' </summary>
        Public ConsumableTables As DataSet

        ''' <summary>
        ''' GetConsumableItems only appends to ConItems and nothing here clears it, so loading the
        ''' same supplier and tiers twice holds each item twice.
        ''' </summary>
        Public ConItems As New List(Of ConsumableItems)
        ''' <summary>
        ''' ConItemsSearch is the union of all search results so far; SearchedItems records the
        ''' ProductDesc text of each search that completed, in call order, repeats included.
        ''' </summary>
        Public ConItemsSearch As New List(Of ConsumableItems)
        Public SearchedItems As New List(Of String)

        Public Filters As New List(Of ConsumableFilters)

        ''' <summary>
        ''' GetConsumableButtons replaces this list rather than adding to it.
        ''' </summary>
        Public ConButtons As New List(Of ConsumableButtons)

        ''' <summary>
        ''' Every field is a String that starts empty, so a record built with the parameterless
        ''' constructor never holds Nothing until a value is assigned.
        ''' </summary>
        Public Class ConsumableItems
            Public Property Cons_Id() As String = String.Empty
            Public Property MainTier() As String = String.Empty
            Public Property Tier1() As String = String.Empty
            Public Property Tier2() As String = String.Empty
            Public Property Supplier() As String = String.Empty
            Public Property Brand() As String = String.Empty
            Public Property PartNumber() As String = String.Empty
            Public Property ProductDesc() As String = String.Empty
            Public Property ImageUrl() As String = String.Empty
            Public Property Notes() As String = String.Empty
            Public Property GroupTier() As String = String.Empty

            ''' <summary>
            ''' The Get routines build records with With {...} initialisers, which need this
            ''' parameterless constructor because declaring the full constructor removes the
            ''' implicit one.
            ''' </summary>
            Public Sub New()
            End Sub

            ' Sub for filling a class
            Public Sub New(ByVal ConId As String, ByVal MainTier As String, ByVal Tier1 As String, ByVal Tier2 As String,
                           ByVal Supplier As String, ByVal Brand As String, ByVal PartNumber As String, ByVal ProductDesc As String,
                           ByVal ImageUrl As String, ByVal Notes As String, ByVal GroupTier As String)
                Me.Cons_Id = ConId
                Me.MainTier = MainTier
                Me.Tier1 = Tier1
                Me.Tier2 = Tier2
                Me.Supplier = Supplier
                Me.Brand = Brand
                Me.PartNumber = PartNumber
                Me.ProductDesc = ProductDesc
                Me.ImageUrl = ImageUrl
                Me.Notes = Notes
                Me.GroupTier = GroupTier
            End Sub
        End Class
        ''' <summary>
        ''' FilterHeader, FilterValue, ConsId and SortOrder come from the service row, while the
        ''' tier and supplier fields are stamped from the request by GetConsumableFilters, so
        ''' entries from different requests in the shared Filters list can be told apart.
        ''' </summary>
        Public Class ConsumableFilters
            Public Property FilterHeader() As String = String.Empty
            Public Property FilterValue() As String = String.Empty
            Public Property ConsId() As String = String.Empty
            Public Property SortOrder() As String = String.Empty
            Public Property MainTier() As String = String.Empty
            Public Property Tier1() As String = String.Empty
            Public Property Tier2() As String = String.Empty
            Public Property Supplier() As String = String.Empty

            Public Sub New()
            End Sub

            ' Sub for filling a class
            Public Sub New(ByVal FilterHeader As String, ByVal FilterValue As String, ByVal ConsId As String, ByVal SortOrder As String,
                           ByVal MainTier As String, ByVal Tier1 As String, ByVal Tier2 As String, ByVal Supplier As String)
                Me.FilterHeader = FilterHeader
                Me.FilterValue = FilterValue
                Me.ConsId = ConsId
                Me.SortOrder = SortOrder
                Me.MainTier = MainTier
                Me.Tier1 = Tier1
                Me.Tier2 = Tier2
                Me.Supplier = Supplier
            End Sub
        End Class
        Public Class ConsumableButtons
            Public Property GroupTier() As String = String.Empty
            Public Property MainTier() As String = String.Empty
            Public Property Tier1() As String = String.Empty
            Public Property Tier2() As String = String.Empty

            Public Sub New()
            End Sub

            ' Sub for filling a class
            Public Sub New(ByVal GroupTier As String, ByVal MainTier As String, ByVal Tier1 As String, ByVal Tier2 As String)
                Me.GroupTier = GroupTier
                Me.MainTier = MainTier
                Me.Tier1 = Tier1
                Me.Tier2 = Tier2
            End Sub
        End Class

        Public Sub GetConsumableItems(ByVal Supplier As String, ByVal MainTier As String, ByVal Tier1 As String)
            Try
                Dim ds As DataSet = ACWebSuppV8AllServices.GetConsumablesLIVE_Ver2(Supplier, MainTier, Tier1)

                ' Rows are cast to Object, so dr("...") is late-bound to the DataRow's default
                ' indexer and each value is converted to String on assignment; a DBNull in any
                ' column makes that conversion throw.
                Dim rows As IEnumerable(Of Object) = ds.Tables(0).Rows.Cast(Of Object)()
                ' ToList runs the whole mapping before AddRange, so one failing row sends control
                ' to the Catch and none of the batch is added.
                Dim result As List(Of ConsumableItems) = rows.Select(Function(dr) New ConsumableItems With {
                                                                         .Cons_Id = dr("Cons_Id"),
                                                                         .MainTier = dr("MainTier"),
                                                                         .Tier1 = dr("Tier1"),
                                                                         .Tier2 = dr("Tier2"),
                                                                         .Supplier = dr("Supplier"),
                                                                         .Brand = dr("Brand"),
                                                                         .PartNumber = dr("PartNumber"),
                                                                         .ProductDesc = dr("ProductDesc"),
                                                                         .ImageUrl = dr("ImageUrl"),
                                                                         .Notes = dr("Notes"),
                                                                         .GroupTier = dr("GroupTier")
                                                                     }).ToList()

                ConItems.AddRange(result)
            Catch ex As Exception
                WriteAClog("GetConsumableButtons - " & ex.Message)
            End Try
        End Sub
        Public Function GetConsumableItemsSearch(ByVal Supplier As String, ByVal ProductDesc As String) As List(Of ConsumableItems)
            Try
                Dim ds As DataSet = ACWebSuppV8AllServices.GetConsumablesSearchLIVE(Supplier, ProductDesc)

                Dim rows As IEnumerable(Of Object) = ds.Tables(0).Rows.Cast(Of Object)()

                ' Same column-to-property mapping as GetConsumableItems, with the same
                ' all-or-nothing result if any row fails to convert.
                Dim result As IEnumerable(Of ConsumableItems) = rows.Select(Function(dr) New ConsumableItems With {
                                                                         .Cons_Id = dr("Cons_Id"),
                                                                         .MainTier = dr("MainTier"),
                                                                         .Tier1 = dr("Tier1"),
                                                                         .Tier2 = dr("Tier2"),
                                                                         .Supplier = dr("Supplier"),
                                                                         .Brand = dr("Brand"),
                                                                         .PartNumber = dr("PartNumber"),
                                                                         .ProductDesc = dr("ProductDesc"),
                                                                         .ImageUrl = dr("ImageUrl"),
                                                                         .Notes = dr("Notes"),
                                                                         .GroupTier = dr("GroupTier")
                                                                     }).ToList

                ' Keeps only items whose Cons_Id is not already in ConItemsSearch. Duplicates
                ' inside this one result are not checked against each other, since the list only
                ' changes at AddRange. Example: ConItemsSearch holds A and B and the service
                ' returns A and C, so only C is added.
                Dim DataClass As List(Of ConsumableItems) = result _
                                                            .Where(Function(dr2) Not ConItemsSearch.Select(Function(dr) dr.Cons_Id).Contains(dr2.Cons_Id)) _
                                                            .Select(Function(dr2) dr2) _
                                                            .ToList

                ' Reached only when the call and the mapping succeeded, so a failed search leaves
                ' SearchedItems unchanged.
                SearchedItems.Add(ProductDesc)
                ConItemsSearch.AddRange(DataClass)
            Catch ex As Exception
                WriteAClog("GetConsumableButtons - " & ex.Message)
            End Try
            ' Returns the shared list itself, even after a failure, so the caller sees every
            ' earlier search's items and not just this call's (A, B, C in the example above).
            Return ConItemsSearch
        End Function

        Public Sub GetConsumableFilters(ByVal Supplier As String, ByVal MainTier As String, ByVal Tier1 As String,
                                        ByVal Tier2 As String)
            Try
                ' The service takes the tiers before the supplier, which differs from this
                ' routine's parameter order.
                Dim ds As DataSet = ACWebSuppV8AllServices.GetConsumablesFiltersLIVE(MainTier, Tier1, Tier2, Supplier)

                Dim rows As IEnumerable(Of Object) = ds.Tables(0).Rows.Cast(Of Object)()

                ' Only the first four fields are read from the row; the rest repeat this call's
                ' arguments for every entry.
                Dim result As List(Of ConsumableFilters) = rows.Select(Function(dr) New ConsumableFilters With {
                                                                         .FilterHeader = dr("FilterHeader"),
                                                                         .FilterValue = dr("FilterValue"),
                                                                         .ConsId = dr("ConsId"),
                                                                         .SortOrder = dr("SortOrder"),
                                                                         .MainTier = MainTier,
                                                                         .Tier1 = Tier1,
                                                                         .Tier2 = Tier2,
                                                                         .Supplier = Supplier
                                                                     }).ToList

                ' Appends like GetConsumableItems, so repeating a request duplicates its filters.
                Filters.AddRange(result)
            Catch ex As Exception
                WriteAClog("GetConsumableFilters - " & ex.Message)
            End Try
        End Sub
        Public Sub SetupConsuambleTables()
            ConsumableTables = New DataSet

            Dim ConsBasket As DataTable = New DataTable("Basket")
            With ConsBasket
                ' Picture stores a Bitmap object, Qty is Integer, and Price and Total are Double.
                ' Columns given no type (ProdDesc, Part Number, Prefix) default to String. Nothing
                ' here computes Total from Qty and Price.
                .Columns.Add(New DataColumn("Picture", GetType(Bitmap)))
                .Columns.Add(New DataColumn("ProdDesc"))
                .Columns.Add(New DataColumn("Part Number"))
                .Columns.Add(New DataColumn("Qty", GetType(Integer)))
                .Columns.Add(New DataColumn("Price", GetType(Double)))
                .Columns.Add(New DataColumn("Total", GetType(Double)))
                .Columns.Add(New DataColumn("Prefix"))
            End With
            ' The basket is the only table, reachable as Tables("Basket") or Tables(0).
            ConsumableTables.Tables.Add(ConsBasket)
        End Sub
        Public Sub GetConsumableButtons(ByVal Supplier As String)
            Try
                Dim ds As DataSet = ACWebSuppV8AllServices.GetConsumableButtons(Supplier)

                Dim rows As IEnumerable(Of Object) = ds.Tables(0).Rows.Cast(Of Object)()

                Dim result As List(Of ConsumableButtons) = rows.Select(Function(dr) New ConsumableButtons With {
                                                                         .GroupTier = dr("GroupTier"),
                                                                         .MainTier = dr("MainTier"),
                                                                         .Tier1 = dr("Tier1"),
                                                                         .Tier2 = dr("Tier2")}) _
                                                                         .ToList()
                ' A new list reference is assigned, so code still holding the previous ConButtons
                ' list keeps its old contents; on failure the previous list stays in place.
                ConButtons = result
            Catch ex As Exception
                WriteAClog("GetConsumableButtons - " & ex.Message)
            End Try
        End Sub

    End Module
End Namespace
