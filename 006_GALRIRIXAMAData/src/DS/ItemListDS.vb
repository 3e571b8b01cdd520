Option Strict Off
Option Explicit On

'''<summary>
'''Codes of ItemList.category_id and ItemList.bidding_stage_id (Int16). 0 stands for "not set"
'''(ItemListBO.FillBiddingPrepareValues fills a row whose code is 0), so the codes start at 1.
'''</summary>
Partial Public Class ItemListDS

    '''<summary>Bidding category of an estate item (ItemListBO.GetBiddingCategoryByGroup).</summary>
    Public Enum BiddingCategories As Short
        RealStates = 1
        Vehicles = 2
        Equipment = 3
        DeptorDebts = 4
        OtherAssets = 5
    End Enum

    '''<summary>Bidding stage of an estate item (ItemListBO.GetBiddingStageByItemState).</summary>
    Public Enum BiddingSteps As Short
        NewLots = 1
        LotsToWriteOff = 2
        SoldItems = 3
        BinaryItems = 4
        UnknownStage = 5
    End Enum
End Class
