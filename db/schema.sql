-- The Laser Hair Removal form's tables and the master lists it picks from.

-- Patients come from registration, part of the larger program.
CREATE TABLE patient (
    pt_no    text PRIMARY KEY,
    pt_name  text,
    ptc_sex  char(1)
);

CREATE TABLE treatment_area (
    tr_code  integer PRIMARY KEY,
    tr_name  text NOT NULL
);

CREATE TABLE side_effect (
    se_code  integer PRIMARY KEY,
    se_name  text NOT NULL
);

-- The medicines each doctor code's form asks about.
CREATE TABLE doctor_medicine (
    do_code   text NOT NULL,
    sl_no     integer NOT NULL,
    it_code   text NOT NULL,
    itc_desc  text NOT NULL,
    PRIMARY KEY (do_code, it_code)
);

-- One form per visit: doctor code, patient number, visit number and hospital code.
CREATE TABLE laser_hair_removal (
    opn_key            serial PRIMARY KEY,
    do_code            text NOT NULL,
    pt_no              text NOT NULL,
    visit_no           text NOT NULL,
    ho_code            text NOT NULL,
    ip_op              text,
    visit_date         date NOT NULL,
    earlier_session    text,
    last_session       text,
    herpes_simplex     text,
    epilepsy           text,
    keloidal_tendancy  text,
    pregnent           char(1),
    abnormal_bleeding  char(1),
    psoriasis          char(1),
    diabetes           varchar(1),
    user_code          text,
    saved_at           timestamp NOT NULL DEFAULT now(),
    UNIQUE (do_code, pt_no, visit_no, ho_code)
);

CREATE TABLE laser_medicine (
    opn_key    integer NOT NULL REFERENCES laser_hair_removal ON DELETE CASCADE,
    it_code    text NOT NULL,
    med_desc   text,
    med_taken  char(1) NOT NULL
);

CREATE TABLE laser_treatment (
    opn_key      integer NOT NULL REFERENCES laser_hair_removal ON DELETE CASCADE,
    tr_slno      integer NOT NULL,
    tr_date      date NOT NULL,
    fluence      integer,
    pulse_width  integer,
    tr_code      integer REFERENCES treatment_area,
    se_code      integer REFERENCES side_effect,
    remark       text
);

INSERT INTO treatment_area (tr_code, tr_name) VALUES
    (1, 'Upper Lip'), (2, 'Chin'), (3, 'Full Face'), (4, 'Neck'), (5, 'Underarms'), (6, 'Forearms'),
    (7, 'Full Arms'), (8, 'Back'), (9, 'Chest'), (10, 'Abdomen'), (11, 'Bikini Line'), (12, 'Full Legs');

INSERT INTO side_effect (se_code, se_name) VALUES
    (1, 'None'), (2, 'Redness'), (3, 'Swelling'), (4, 'Itching'), (5, 'Blistering'),
    (6, 'Crusting'), (7, 'Hyperpigmentation'), (8, 'Hypopigmentation'), (9, 'Burn');

INSERT INTO doctor_medicine (do_code, sl_no, it_code, itc_desc) VALUES
    ('DERM', 1, 'M01', 'Isotretinoin in the last 6 months'),
    ('DERM', 2, 'M02', 'Photosensitising drugs (tetracyclines, sulfonamides)'),
    ('DERM', 3, 'M03', 'Oral or topical steroids'),
    ('DERM', 4, 'M04', 'Hormonal therapy / oral contraceptives'),
    ('DERM', 5, 'M05', 'Anticoagulants');
