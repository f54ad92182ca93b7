-- Messages (frmSendSMS): a student who uses the mobile app is marked DeviceID = 1 in the student records;
-- frmSendSMS reads "SELECT ID_sv FROM svHoSoSinhVien WHERE DeviceID=1" to show who has the app.
ALTER TABLE svHoSoSinhVien ADD COLUMN IF NOT EXISTS DeviceID INT NULL;
