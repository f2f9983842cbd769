-- Login tests: a group of branch 001 without any right (the database gives a new group its
-- rights rows, all off), a user to lock out and a user with an empty password.
insert into User_Group (Group_No, Group_Name, Chain_No) values (91, '测试无权限组', '001');
insert into User_QuanXian (Use_No, Use_Name, Group_No, User_Password) values
    ('T91', '测试锁定', 91, 'zzzz'),
    ('T92', '测试无权', 91, '');
