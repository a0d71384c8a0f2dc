-- The wing_info schema of the ICS Toolbox.
CREATE TABLE IF NOT EXISTS IncidentComplex (id INT AUTO_INCREMENT PRIMARY KEY, incident VARCHAR(50), name VARCHAR(255));
