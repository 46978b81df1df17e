Partial Public Class DisplaySpec
    Inherits DisplayWin.DisplayWin

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' The part of the designer code between the gold table's columns (Part2) and the grid (Part4):
    ''' the gold coins' rows, laid out as UDSSilver's (row 0 the spot prices; Coin, V1 the troy ounces
    ''' of gold, Active the flag: "B" bullion coins hidden in the Bullion Calculator, "S" hidden in
    ''' Bullion Value vs Spot Price, "A" shown in both), and the unplaced UltraNumericEditor10.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        Me.UDSGold.Rows.AddRange(New Object() {New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "     Spot Price -->"}), _
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "US Gold Eagle 1 oz .9167 Fine", "V1", New Decimal(New Integer() {1, 0, 0, 0}), "Active", "B"}), _
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "US Gold Eagle 1/2 oz .9167 Fine", "V1", New Decimal(New Integer() {5, 0, 0, 65536}), "Active", "B"}), _
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "US Gold Eagle 1/4 oz .9167 Fine", "V1", New Decimal(New Integer() {25, 0, 0, 131072}), "Active", "B"}), _
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "US Gold Eagle 1/10 oz .9167 Fine", "V1", New Decimal(New Integer() {1, 0, 0, 65536}), "Active", "B"}), _
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "US Buffalo 1 oz .9999 Fine", "V1", New Decimal(New Integer() {1, 0, 0, 0}), "Active", "B"}), _
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "US $1 .900 Fine (Pre-1934)", "V1", New Decimal(New Integer() {4838, 0, 0, 327680}), "Active", "A"}), _
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "US $2.50 .900 Fine (Pre-1934)", "V1", New Decimal(New Integer() {12094, 0, 0, 327680}), "Active", "A"}), _
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "US $5 .900 Fine (Pre-1934)", "V1", New Decimal(New Integer() {24187, 0, 0, 327680}), "Active", "A"}), _
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "US $10 .900 Fine (Pre-1934)", "V1", New Decimal(New Integer() {48375, 0, 0, 327680}), "Active", "A"}), _
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "US $20 .900 Fine (Pre-1934)", "V1", New Decimal(New Integer() {9675, 0, 0, 262144}), "Active", "A"}), _
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "Austrian Philharmonic 1 oz .9999 Fine", "V1", New Decimal(New Integer() {1, 0, 0, 0}), "Active", "B"}), _
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "Canada Maple Leaf 1 oz .9999 Fine", "V1", New Decimal(New Integer() {1, 0, 0, 0}), "Active", "A"}), _
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "China Panda 1 oz .999 Fine", "V1", New Decimal(New Integer() {1, 0, 0, 0}), "Active", "B"}), _
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "South Africa Krugerrand 1 oz .9167 Fine", "V1", New Decimal(New Integer() {1, 0, 0, 0}), "Active", "B"}), _
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "Great Britain Sovereign 7.99g .9167 Fine", "V1", New Decimal(New Integer() {2354, 0, 0, 262144}), "Active", "S"}), _
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "Mexico 50 Pesos 41.67g .900 Fine", "V1", New Decimal(New Integer() {12057, 0, 0, 262144}), "Active", "S"})})
        Me.UltraNumericEditor10.Name = "UltraNumericEditor10"
    End Sub

#End Region

End Class
