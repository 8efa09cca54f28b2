-- Sample departments, specialities and doctors that start.sh loads into a new database.
INSERT INTO department (dp_code, dp_name) VALUES
    ('CARD', 'Cardiology'), ('ORTH', 'Orthopaedics'), ('PAED', 'Paediatrics'), ('GMED', 'General Medicine');

INSERT INTO speciality (sp_code, sp_desc) VALUES
    ('INTC', 'Interventional Cardiology'), ('ECHO', 'Echocardiography'), ('SPIN', 'Spine Surgery'),
    ('JNTR', 'Joint Replacement'), ('NEON', 'Neonatology'), ('DIAB', 'Diabetology');

INSERT INTO doctor (do_code, do_name, dp_code, sp_code) VALUES
    ('D001', 'Dr. Anita Rao', 'CARD', 'INTC'), ('D002', 'Dr. Vikram Menon', 'CARD', 'ECHO'),
    ('D003', 'Dr. Sara Thomas', 'CARD', 'INTC'), ('D004', 'Dr. Joseph Mathew', 'ORTH', 'SPIN'),
    ('D005', 'Dr. Leela Nair', 'ORTH', 'JNTR'), ('D006', 'Dr. Arun Kumar', 'PAED', 'NEON'),
    ('D007', 'Dr. Meera Pillai', 'PAED', 'NEON'), ('D008', 'Dr. Rahul Varma', 'GMED', 'DIAB'),
    ('D009', 'Dr. Fathima Ali', 'GMED', 'DIAB'), ('D010', 'Dr. George Philip', 'CARD', 'ECHO'),
    ('D011', 'Dr. Divya Shenoy', 'CARD', 'INTC'), ('D012', 'Dr. Kiran Das', 'CARD', 'ECHO'),
    ('D013', 'Dr. Nisha Kurian', 'CARD', 'INTC'), ('D014', 'Dr. Paul Abraham', 'CARD', 'ECHO'),
    ('D015', 'Dr. Rekha Iyer', 'CARD', 'INTC'), ('D016', 'Dr. Sunil Joseph', 'CARD', 'ECHO'),
    ('D017', 'Dr. Tara Warrier', 'CARD', 'INTC');
