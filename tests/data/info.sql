-- 信息维护 and member SMS / e-voucher tests (InfoTests): two branches, member types (信息删卡
-- with a branch, a module, a price row and a commission, for the delete), members of branch 001
-- with and without a mobile number, a member SMS template, room types, an item type with an item
-- and an e-voucher type.
insert into Chain_Infor (Chain_No, Chain_Name) values ('I01', '信息一店'), ('I02', '信息二店');
-- The administrator may choose I01 (a discount module is moved there).
insert into User_Group_Chain (Group_No, Chain_No) values (1, 'I01');
insert into VIP_Type (Type_Name, Type_All) values ('信息金卡', 1), ('信息删卡', 0);
insert into VIP_Type_Chain (Type_Name, Chain_No) values ('信息删卡', 'I01');
insert into VIP_Type_List (List_No, Type_Name, Modul_Name, Chain_No) values (9101, '信息删卡', '信息大床房', 'I01');
insert into VIP_Type_PriceCase (ModulListNo, Chain_No, VIP_Type, Room_Type, WeekDay, Case_Price) values (9101, 'I01', '信息删卡', '信息大床房', 1, 100);
insert into Commiss_Type (Chain_No, Chain_Name, Type_Name, SaleVal) values ('I01', '信息一店', '信息删卡', 5);
insert into VIP_Main (VIP_No, VIP_Type, Chain_No, VIP_Name, VIP_State) values
    ('IA001', '信息金卡', '001', '信息张三', '在册'),
    ('IA002', '信息金卡', '001', '信息李四', '在册');
insert into VIP_Item (Sub_No, Sub_Name, VIP_No, Sub_TelNo, Sub_State, Chain_No, Sub_Borth) values
    ('IS001', '信息张三', 'IA001', '13900000001', '在册', '001', '1990-03-05'),
    ('IS002', '信息李四', 'IA002', '13900000002', '在册', '001', '1985-07-09'),
    ('IS003', '信息王五', 'IA002', '', '在册', '001', null);
insert into Web_SMS_Modul (Item_Name, Item_Type, Item_Temp, EnabledFlag) values
    ('信息生日祝福', '会员短信', '[%会员名称%]您好,祝生日快乐!会员号[%会员号%]', 1);
insert into QUAVOTIX_Room_Type (Type_Name, Chain_No, Room_Price) values
    ('信息大床房', '001', 300), ('信息双床房', '001', 280), ('信息大床房', 'I01', 320);
insert into Item_Type (List_No, Type_Name, Chain_No) values (9101, '信息小吃', '001');
insert into Item_List (Type_ListNo, Item_No, Item_Name, Item_Price) values (9101, '9101', '信息花生', 8);
insert into TR_Vouchers_Type (Item_Type, Item_Value, Item_Days, Chain_No) values ('信息代金券', 20, 30, '');
