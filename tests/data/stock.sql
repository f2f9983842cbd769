-- Stock area: items kept in stock, a warehouse, a stock handler and a supplier of
-- branch 001, the branch the tests log in to. Numbers begin with ST so no other area's data meets them.
-- ST101 has no purchase price yet: the first approved purchase records it.
insert into Item_Type (Type_Name, Chain_No) values ('ST饮料', '001');
insert into Item_List (Item_No, Item_Name, Item_Spell, Item_Unite, StockFlag, Type_ListNo, StockPrice, StockLow, StockUp, Item_Lave)
select x.no, x.nm, x.sp, '瓶', 1, t.List_No, x.price, 5, 100, 0
  from Item_Type t,
       (values ('ST101', 'ST可乐', 'STKL', 0), ('ST102', 'ST雪碧', 'STXB', 2.0), ('ST103', 'ST矿泉水', 'STKQS', 1.0)) x(no, nm, sp, price)
 where t.Type_Name = 'ST饮料' and t.Chain_No = '001';
insert into Pos_Depot (Depot_Name, Chain_No, Pos_No) values ('ST一号仓', '001', '');
insert into Pmbasic_Inform (Basic_Type, Item_Value, Item_Temp) values ('库存经办人', 'ST张库管', '001');
insert into Pos_Company (Chain_No, Pos_No, Comp_No, Comp_Name, Comp_State, Comp_LinkMan)
values ('001', '', 'ST01', 'ST饮料批发公司', 0, 'ST李四');
-- An approved purchase of 5 ST103 from ST01 (2.00 paid) and a sale posting of 2 of them: 3 on hand;
-- a sale posting of 2 ST101 at 4.00, sold before any was bought.
insert into Pos_Stock_Bill (Bill_No, Chain_No, Pos_No, BType, BillState, Made_Time, Made_Man, CheckTime, CheckMan,
                            Comp_No, Comp_Name, UserName, DepotName, ItemCount, ItemValue, PayForVal, PaySendVal)
values ('STCG0001', '001', '', '采购', 1, localtimestamp, 'admin', localtimestamp, 'admin',
        'ST01', 'ST饮料批发公司', 'ST张库管', 'ST一号仓', 5, 5, 2, 0),
       ('STXS0001', '001', '', '销售', 1, localtimestamp, 'admin', localtimestamp, 'admin',
        null, null, 'admin', null, 2, 6, 0, 0),
       ('STXS0002', '001', '', '销售', 1, localtimestamp, 'admin', localtimestamp, 'admin',
        null, null, 'admin', null, 2, 8, 0, 0);
insert into Pos_Stock_List (BListNo, Bill_Type, Item_No, Item_Name, Item_Type, Item_Unite, Item_Price, Item_Count, Item_Value, DepotName)
select List_No, 'CG', 'ST103', 'ST矿泉水', 'ST饮料', '瓶', 1, 5, 5, 'ST一号仓' from Pos_Stock_Bill where Bill_No = 'STCG0001'
union all
select List_No, 'XS', 'ST103', 'ST矿泉水', 'ST饮料', '瓶', 3, 2, 6, null from Pos_Stock_Bill where Bill_No = 'STXS0001'
union all
select List_No, 'XS', 'ST101', 'ST可乐', 'ST饮料', '瓶', 4, 2, 8, null from Pos_Stock_Bill where Bill_No = 'STXS0002';
update Item_List set Item_Lave = 3 where Item_No = 'ST103';
update Item_List set Item_Lave = -2 where Item_No = 'ST101';
-- An unapproved purchase of 3 ST101 from ST01.
insert into Pos_Stock_Bill (Bill_No, Chain_No, Pos_No, BType, BillState, Made_Time, Made_Man, Comp_No, Comp_Name, UserName, DepotName, ItemCount, ItemValue)
values ('STCG0002', '001', '', '采购', 0, localtimestamp, 'admin', 'ST01', 'ST饮料批发公司', 'ST张库管', 'ST一号仓', 3, 7.5);
insert into Pos_Stock_List (BListNo, Bill_Type, Item_No, Item_Name, Item_Type, Item_Unite, Item_Price, Item_Count, Item_Value, DepotName)
select List_No, 'CG', 'ST101', 'ST可乐', 'ST饮料', '瓶', 2.5, 3, 7.5, 'ST一号仓' from Pos_Stock_Bill where Bill_No = 'STCG0002';
-- A settled bill of outlet ST9 (commission rate 10 %) sold by ST提成员: two items, 90.00 after
-- discount; the first item pays 5.00 per bill line, the second 20 % of its value.
insert into Pos_Infor (Pos_No, Pos_Name, Chain_No, Pos_RetRate) values ('ST9', 'ST柜台', '001', 10);
insert into Bill_Main (Chain_No, Bill_No, Made_Man, Made_Time, Reck_Time, Custom_Count, Item_Count, Item_Value, Item_RateVal,
                       AllBillValue, Item_FactPay, Bill_State, Pay_Cash, Reck_Man, Pos_No, Pos_Name, ReturnMan)
values ('001', 'STB0001', 'admin', localtimestamp, localtimestamp, 2, 3, 100, 90, 90, 90, '已结', 90, 'admin', 'ST9', 'ST柜台', 'ST提成员');
insert into Bill_Item (BListNo, Trade_Date, Item_No, Item_Name, Item_Unite, Item_Price, Item_Count, Item_Rate, Item_Value, Item_TypeName, ReturnVal, ReturnPer)
select List_No, localtimestamp, 'ST201', 'ST洗车', '次', 40, 1, 90, 40, 'ST服务', 5, 0 from Bill_Main where Bill_No = 'STB0001'
union all
select List_No, localtimestamp, 'ST202', 'ST打蜡', '次', 30, 2, 90, 60, 'ST服务', 0, 20 from Bill_Main where Bill_No = 'STB0001';
