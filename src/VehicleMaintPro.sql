-- The VehicleMaintPro database: one car with its owner, and every service done to it.
create table car (
    FirstName varchar(50),
    LastName varchar(50),
    CarMake varchar(50),
    CarModel varchar(50),
    CarYear varchar(4)
);

create table service (
    Description varchar(100),
    ServiceType varchar(20),
    AirFilterMilage real,
    DateAFChanged datetime,
    OilMilage real,
    DateOilChanged datetime,
    ServMilage real,
    DateServiced datetime,
    TodayDate datetime,
    OilLevel varchar(11) default ' ',
    OilCheckDate datetime
);
