-- Sample data: three students, course 001, and paper 1 with one question of each type
-- (two choice questions, with different scores).
insert into t_course (kmdm, kmname, state) values ('001', '计算机基础', '0'), ('002', '程序设计', '0');
insert into t_student (xh, studname, studpassword, classbh, email, tel, info, points, spoint) values
  ('2021001', '张三', '123456', 'C01', 'stu1@localhost', '13800000001', '1', 100, 100),
  ('2021002', '李四', '123456', 'C01', NULL, '', '0', 0, 0),
  ('2021003', '王五', '123456', 'C01', 'stu3@localhost', '13800000003', '1', 5, 5);
insert into t_exampaper (paperid, testtype, testid, score) values
  (1, '01', 1, 2), (1, '01', 2, 3), (1, '02', 1, 4), (1, '03', 1, 10), (1, '04', 1, 8),
  (1, '05', 1, 10), (1, '06', 1, 10), (1, '07', 1, 10);
insert into t_explain (paperid, `explain`) values (1, '试卷一');
insert into t_choice (id, content, display, result) values
  (1, '计算机的中央处理器简称为？\r\nA.CPU  B.RAM  C.ROM  D.USB', '', 'A'),
  (2, '1 KB 等于多少字节？\r\nA.1000  B.1024  C.512  D.2048', '', 'B');
insert into t_fill (id, content, display, result1, result2) values
  (1, '二进制数 1010 等于十进制数____。', '', '10', '十');
insert into t_environment (fingertime) values (600);
insert into t_finger (id, content, flag) values (1, 'The quick brown fox jumps over the lazy dog.', '2');
insert into t_windows (testid, content) values (1, '在考生文件夹中新建文件夹 BBB，并新建文件 b.txt。');
insert into t_windows_environment (testid, type, cvalue) values (1, 'e0', 'AAA'), (1, 'e1', 'a.txt,hello');
insert into t_windows_answer (testid, type, cvalue, rate) values (1, '01', 'BBB', 0.5), (1, '03', 'b.txt', 0.5);
insert into t_word (testid, content, exp, vodpath, filename, filestream) values
  (1, '将第一段设置为黑体、三号。', '第一段：选中后在“开始”选项卡中设置字体为黑体，字号为三号（16磅）。', '', '1.docx', '');
insert into t_word1 (testid, address, ident, `explain`, cvalue, rate) values
  (1, '1', '字体', '', '黑体', 0.5), (1, '1', '字号', '', '16', 0.5);
insert into t_excel (testid, content, exp, vodpath, filename, filestream) values
  (1, '在 Sheet1 的 A1 单元格中输入“成绩表”。', '', '', '1.xlsx', '');
insert into t_excel1 (testid, address, ident, `explain`, cvalue, rate) values (1, 'A1', '文本型值', '', '成绩表', 1);
insert into t_vba (testid, content, display, filestream) values (1, '编写宏 Square，把 A1 的平方写入 A2。', '参考答案：Range("A2") = Range("A1") ^ 2', '');
insert into t_vba1 (testid, address, ident, `explain`, cvalue, rate) values (1, '5,25', '运行宏', '', 'Square', 1);
insert into t_about (ctype, cvalue, bh) values ('help', '登录后先做选择题，再交卷。', '');
