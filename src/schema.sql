CREATE TABLE IF NOT EXISTS department_return (return_no serial PRIMARY KEY, ph_code text, return_date timestamp, department text);
