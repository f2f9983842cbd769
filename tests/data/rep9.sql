-- Test data of the top-up and consumption reports (Rep9Tests.vb): branches P01/P02, which the
-- administrators' group may also see, their members, top-ups and spending, all on 2033-06-15 so
-- that no other area's rows fall into the reports' date range.
insert into Chain_Infor (Chain_No, Chain_Name) values ('P01', '报九一店'), ('P02', '报九二店');
insert into User_Group_Chain (Group_No, Chain_No) values (1, 'P01'), (1, 'P02');
insert into VIP_Type (Type_Name) values ('P9金卡'), ('P9银卡');
insert into Pmbasic_Inform (Basic_Type, Item_Value, Item_Temp) values
    ('付款方式', 'P9现金', ''), ('付款方式', 'P9支票', ''), ('开房机名称', 'P9开房机', 'P01'),
    ('销售员', 'P9售卡员', '001');

insert into VIP_Main (VIP_No, VIP_Name, VIP_Type, Chain_No) values
    ('P9V01', '报九甲', 'P9金卡', 'P01'),
    ('P9V02', '报九乙', 'P9金卡', 'P01'),
    ('P9V03', '报九丙', 'P9银卡', 'P02');
insert into VIP_Item (Sub_No, Sub_Name, VIP_No, Chain_No) values
    ('P9S01', '报九甲', 'P9V01', 'P01'),
    ('P9S02', '报九乙', 'P9V02', 'P01'),
    ('P9S03', '报九丙', 'P9V03', 'P02');

-- Top-ups: three at P01 (one by another cashier), one at P02 by that cashier, one at P01's check-in kiosk.
insert into VIP_Consume_List (Chain_No, VIP_No, Sub_No, Trade_Date, Score_Item, PayMent_Type, PayFor_Val,
       PayFree_Val, LiftSum_Val, User_Name, Take_Place, Touch_Name, SalerMan) values
    ('P01', 'P9V01', 'P9S01', '2033-06-15 09:00', '账户充值', 'P9现金', 500, 50, 550, 'admin', '总台', null, 'P9售卡员'),
    ('P01', 'P9V02', 'P9S02', '2033-06-15 09:30', '账户充值', 'P9支票', 300, 0, 300, 'admin', '总台', null, null),
    ('P01', 'P9V03', 'P9S03', '2033-06-15 09:40', '账户充值', 'P9现金', 200, 20, 220, 'p9收银', '总台', null, null),
    ('P02', 'P9V01', 'P9S01', '2033-06-15 10:30', '账户充值', 'P9现金', 100, 10, 660, 'p9收银', '总台', null, null),
    ('P01', 'P9V02', 'P9S02', '2033-06-15 16:00', '账户充值', 'P9现金', 100, 0, 400, 'admin', '开房机', 'P9开房机', null);

-- Spending: card, cash and other amounts at both branches, by members of both.
insert into VIP_Consume_List (Chain_No, VIP_No, Sub_No, Trade_Date, Score_Item, Score_Val, Score_Cash,
       Score_Other, Integ_Val, LiftSum_Val, User_Name, Take_Place, OrderNo, Touch_Name) values
    ('P01', 'P9V01', 'P9S01', '2033-06-15 11:00', '午餐', 100, 0, 0, 10, 560, 'admin', '报九餐厅', 'P90615000000001', null),
    ('P01', 'P9V01', 'P9S01', '2033-06-15 11:30', '啤酒', 50, 20, 0, 5, 510, 'admin', '报九酒吧', null, null),
    ('P01', 'P9V02', 'P9S02', '2033-06-15 12:00', '晚餐', 0, 30, 10, 0, 300, 'p9收银', '报九餐厅', null, null),
    ('P02', 'P9V01', 'P9S01', '2033-06-15 13:00', '午餐', 40, 0, 0, 4, 470, 'admin', '报九餐厅', null, null),
    ('P02', 'P9V03', 'P9S03', '2033-06-15 14:00', '啤酒', 60, 0, 5, 6, 160, 'admin', '报九酒吧', null, null),
    ('P01', 'P9V03', 'P9S03', '2033-06-15 15:00', '午餐', 70, 0, 0, 7, 90, 'p9收银', '报九餐厅', null, null),
    ('P01', 'P9V02', 'P9S02', '2033-06-15 16:10', '房费', 80, 0, 0, 8, 320, 'admin', '开房机', null, 'P9开房机');

-- The items of the lunch bill P90615000000001.
insert into TR_Consume_List (TradeTime, TradeUser, Item_Name, Item_Count, Item_Value, PayFor_Value, PayFor_Type,
       Item_State, Order_No, VIP_Flag, Item_Type, StrikeListNo) values
    ('2033-06-15 10:50', 'admin', '报九套餐', 2, 80, 80, '会员卡', '正常', 'P90615000000001', 1, '餐饮', 0),
    ('2033-06-15 10:55', 'admin', '报九果汁', 1, 20, 20, '会员卡', '正常', 'P90615000000001', 1, '饮料', 0);
