-- Reference data the jobs only read: airports (FAA identifier, latitude in decimal degrees north,
-- longitude in decimal degrees west, as the grid and route code reads them), sectional charts
-- (CAP grid bounds: maxLong is the west edge, minLong the east edge, in degrees west) and the aircraft
-- types that ICS218 maps model codes to. Loaded after schema.sql (db/*.sql in name order).

INSERT INTO PUBARPTS (ident, city, state, latitude, longitude) VALUES
('FLG', 'Flagstaff', 'AZ', 35.1385, 111.671),
('IFP', 'Bullhead City', 'AZ', 35.1574, 114.56),
('PHX', 'Phoenix', 'AZ', 33.4353, 112.0059),
('PRC', 'Prescott', 'AZ', 34.6545, 112.42),
('TUS', 'Tucson', 'AZ', 32.115, 110.9381),
('BIH', 'Bishop', 'CA', 37.3731, 118.364),
('FAT', 'Fresno', 'CA', 36.7762, 119.718),
('LAX', 'Los Angeles', 'CA', 33.9425, 118.408),
('OAK', 'Oakland', 'CA', 37.7213, 122.221),
('SAN', 'San Diego', 'CA', 32.7336, 117.19),
('SBA', 'Santa Barbara', 'CA', 34.4262, 119.84),
('SFO', 'San Francisco', 'CA', 37.619, 122.375),
('SJC', 'San Jose', 'CA', 37.3625, 121.9292),
('SMF', 'Sacramento', 'CA', 38.6954, 121.591),
('TRK', 'Truckee', 'CA', 39.32, 120.14),
('DEN', 'Denver', 'CO', 39.8617, 104.673),
('BOI', 'Boise', 'ID', 43.5644, 116.223),
('TWF', 'Twin Falls', 'ID', 42.4818, 114.488),
('67L', 'Mesquite', 'NV', 36.8331, 114.0559),
('BVU', 'Boulder City', 'NV', 35.9475, 114.861),
('EKO', 'Elko', 'NV', 40.8249, 115.792),
('ELY', 'Ely', 'NV', 39.2997, 114.842),
('LAS', 'Las Vegas', 'NV', 36.0834, 115.1518),
('LOL', 'Lovelock', 'NV', 40.0664, 118.565),
('LSV', 'Las Vegas', 'NV', 36.2362, 115.034),
('NFL', 'Fallon', 'NV', 39.4166, 118.701),
('RNO', 'Reno', 'NV', 39.4991, 119.768),
('TPH', 'Tonopah', 'NV', 38.0602, 117.087),
('VGT', 'Las Vegas', 'NV', 36.2107, 115.194),
('WMC', 'Winnemucca', 'NV', 40.8966, 117.806),
('LMT', 'Klamath Falls', 'OR', 42.1561, 121.733),
('PDX', 'Portland', 'OR', 45.5887, 122.598),
('CDC', 'Cedar City', 'UT', 37.701, 113.099),
('OGD', 'Ogden', 'UT', 41.1959, 112.012),
('SGU', 'St George', 'UT', 37.0364, 113.5103),
('SLC', 'Salt Lake City', 'UT', 40.7857, 111.9797),
('SEA', 'Seattle', 'WA', 47.4492, 122.3111);

INSERT INTO CHARTS (chart, ident, maxLat, maxLong, minLat, minLong) VALUES
('Klamath Falls', 'LMT', 44.5, 125, 40, 117),
('Salt Lake City', 'SLC', 44.5, 117, 40, 109),
('San Francisco', 'SFO', 40, 125, 36, 118),
('Las Vegas', 'LAS', 40, 118, 35.75, 111),
('Denver', 'DEN', 40, 111, 35.75, 104),
('Los Angeles', 'LAX', 36, 121.5, 32, 115),
('Phoenix', 'PHX', 35.75, 116, 31.25, 109);

INSERT INTO acfGrp (aircraftType) VALUES
('C172'), ('C182'), ('C182/G1000'), ('C182Q'), ('C182RG'), ('C182T'), ('C206');
