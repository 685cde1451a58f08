-- The program's database: its tables, as the forms read and write them. ID is numbered by the
-- database; Deleted and Delivered are Yes/No and start as No; Solution stays empty until a delivery.
CREATE TABLE Customer (
    Phone TEXT PRIMARY KEY,
    Name TEXT,
    Email TEXT
);

CREATE TABLE Service (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Receive_Date DATETIME,
    Phone TEXT,
    Product TEXT,
    Problem TEXT,
    Technician TEXT,
    Delivery_Date DATETIME,
    Deleted BOOLEAN NOT NULL DEFAULT FALSE,
    Solution TEXT,
    Delivered BOOLEAN NOT NULL DEFAULT FALSE
);

CREATE TABLE Warranty (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    ServiceID INTEGER,
    Receive_Date DATETIME,
    Phone TEXT,
    Product TEXT,
    Problem TEXT,
    Technician TEXT,
    Delivery_Date DATETIME,
    Deleted BOOLEAN NOT NULL DEFAULT FALSE,
    Solution TEXT,
    Delivered BOOLEAN NOT NULL DEFAULT FALSE
);

-- The forms send dates as MM-dd-yyyy text. A Date/Time column keeps them as dates: these store that
-- text as yyyy-MM-dd, which reads back as the same date.
CREATE TRIGGER ServiceDatesAdded AFTER INSERT ON Service BEGIN
    UPDATE Service SET
        Receive_Date = CASE WHEN Receive_Date LIKE '__-__-____'
            THEN substr(Receive_Date, 7) || '-' || substr(Receive_Date, 1, 5) ELSE Receive_Date END,
        Delivery_Date = CASE WHEN Delivery_Date LIKE '__-__-____'
            THEN substr(Delivery_Date, 7) || '-' || substr(Delivery_Date, 1, 5) ELSE Delivery_Date END
        WHERE ID = NEW.ID;
END;

CREATE TRIGGER ServiceDatesUpdated AFTER UPDATE OF Receive_Date, Delivery_Date ON Service BEGIN
    UPDATE Service SET
        Receive_Date = CASE WHEN Receive_Date LIKE '__-__-____'
            THEN substr(Receive_Date, 7) || '-' || substr(Receive_Date, 1, 5) ELSE Receive_Date END,
        Delivery_Date = CASE WHEN Delivery_Date LIKE '__-__-____'
            THEN substr(Delivery_Date, 7) || '-' || substr(Delivery_Date, 1, 5) ELSE Delivery_Date END
        WHERE ID = NEW.ID;
END;

CREATE TRIGGER WarrantyDatesAdded AFTER INSERT ON Warranty BEGIN
    UPDATE Warranty SET
        Receive_Date = CASE WHEN Receive_Date LIKE '__-__-____'
            THEN substr(Receive_Date, 7) || '-' || substr(Receive_Date, 1, 5) ELSE Receive_Date END,
        Delivery_Date = CASE WHEN Delivery_Date LIKE '__-__-____'
            THEN substr(Delivery_Date, 7) || '-' || substr(Delivery_Date, 1, 5) ELSE Delivery_Date END
        WHERE ID = NEW.ID;
END;

CREATE TRIGGER WarrantyDatesUpdated AFTER UPDATE OF Receive_Date, Delivery_Date ON Warranty BEGIN
    UPDATE Warranty SET
        Receive_Date = CASE WHEN Receive_Date LIKE '__-__-____'
            THEN substr(Receive_Date, 7) || '-' || substr(Receive_Date, 1, 5) ELSE Receive_Date END,
        Delivery_Date = CASE WHEN Delivery_Date LIKE '__-__-____'
            THEN substr(Delivery_Date, 7) || '-' || substr(Delivery_Date, 1, 5) ELSE Delivery_Date END
        WHERE ID = NEW.ID;
END;
