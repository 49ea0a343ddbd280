CREATE TABLE produtos (
    id INT PRIMARY KEY,
    codigo NVARCHAR(20),
    descr NVARCHAR(100),
    tipo NVARCHAR(50),
    codext NVARCHAR(20)
);
