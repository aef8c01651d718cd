DELETE FROM DocumentType;
INSERT INTO DocumentType VALUES (1, 1, 'Tom & Jerry <b>', 12), (2, 1, 'Invoice', 8), (1, 2, 'ใบสั่งซื้อ', 10);
