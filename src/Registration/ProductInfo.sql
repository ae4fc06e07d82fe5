-- ProductInfo: the product codes that the Product ID starts with.
CREATE TABLE CodeInfo (product_Name TEXT, Product_Code TEXT);
INSERT INTO CodeInfo VALUES ('ITILF', 'ITILF3');
