-- Fixed heads and their stored orders; loaded at every start, keeping what is stored.
CREATE TABLE IF NOT EXISTS fixed_head (
    pc_code   varchar(10) PRIMARY KEY,
    pcc_desc  varchar(100) NOT NULL,
    pcc_alias varchar(50)
);

CREATE TABLE IF NOT EXISTS fixed_head_order (
    pc_code   varchar(10) PRIMARY KEY REFERENCES fixed_head (pc_code),
    pcn_order integer NOT NULL
);

INSERT INTO fixed_head (pc_code, pcc_desc, pcc_alias) VALUES
    ('FH01', 'Room Rent', 'ROOM'),
    ('FH02', 'Nursing Charges', 'NURSING'),
    ('FH03', 'Doctor Visit', 'VISIT'),
    ('FH04', 'Diet Charges', 'DIET'),
    ('FH05', 'Registration Fee', 'REG')
ON CONFLICT (pc_code) DO NOTHING;
