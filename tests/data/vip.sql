-- Member tests: two member types of their own, one with a fixed-tier top-up scheme
-- (CaseType 2), and members of branch 001 with their first cards.
insert into VIP_PayForCase (CaseName, CaseType, Remarks) values ('V5固定充值', 2, '会员测试');
insert into VIP_PayForCaseItem (CListNo, Chain_No, ItemPayVal, ItemFreeVal, Send_IntegVal)
select ListNo, '', 500, 50, 100 from VIP_PayForCase where CaseName = 'V5固定充值'
union all
select ListNo, '', 1000, 150, 300 from VIP_PayForCase where CaseName = 'V5固定充值';
insert into VIP_Type (Type_Name, PayForCase, Type_IntegRate) values ('V5普卡', null, 1), ('V5银卡', 'V5固定充值', 1);
insert into VIP_Main (VIP_No, VIP_Name, VIP_Type, VIP_State, Chain_No, VIP_TelNo, RegisterTime, VIP_LiftSum, VIP_IntegVal) values
    ('V501', '测试会员甲', 'V5普卡', '在册', '001', '13905000001', '2024-01-01', 200, 80),
    ('V502', '测试会员乙', 'V5银卡', '在册', '001', '13905000002', '2024-01-01', 0, 0),
    ('V503', '测试会员丙', 'V5普卡', '在册', '001', '13905000003', '2024-01-01', 50, 0),
    ('V504', '测试会员丁', 'V5普卡', '在册', '001', '13905000004', '2024-01-01', 10, 0);
insert into VIP_Item (Sub_No, VIP_No, Sub_Name, Sub_State, Sub_TelNo, Chain_No, RegisterTime) values
    ('V501', 'V501', '测试会员甲', '在册', '13905000001', '001', '2024-01-01'),
    ('V502', 'V502', '测试会员乙', '在册', '13905000002', '001', '2024-01-01'),
    ('V503', 'V503', '测试会员丙', '在册', '13905000003', '001', '2024-01-01'),
    ('V504', 'V504', '测试会员丁', '在册', '13905000004', '001', '2024-01-01');
