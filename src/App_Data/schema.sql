-- The site's tables with a small seed; start.sh creates App_Data/restaurants.db from this file when it is missing.
CREATE TABLE Restaurants (ID INTEGER PRIMARY KEY AUTOINCREMENT, RestaurantName TEXT, Address TEXT, Telephone TEXT, Rating INTEGER, Description TEXT);
CREATE TABLE Tags (ID INTEGER PRIMARY KEY AUTOINCREMENT, TagName TEXT COLLATE NOCASE);
CREATE TABLE RestaurantTags (ID INTEGER PRIMARY KEY AUTOINCREMENT, Restaurant_fkid INTEGER, Tag_fkID INTEGER);
CREATE TABLE UserProfile (DinerId TEXT PRIMARY KEY, FirstName TEXT, LastName TEXT, Portrait TEXT, Gender TEXT, Address TEXT, Telephone TEXT, Email TEXT, DateOfBirth DATETIME);
CREATE TABLE UserRecipe (ID INTEGER PRIMARY KEY AUTOINCREMENT, RecipeName TEXT, CookTime TEXT, Serves TEXT, Difficulty TEXT, Ingredients TEXT, CookingSteps TEXT, MichelinStars INTEGER, AddedBy TEXT, RecipePicture TEXT);

INSERT INTO Restaurants (RestaurantName, Address, Telephone, Rating, Description) VALUES
    ('Trattoria Roma', '12 Frith Street, Soho, W1D 4RF', '020 7946 0101', 4, 'Roman classics and fresh pasta.'),
    ('Pizzeria Napoli', '48 Upper Street, Islington, N1 0PN', '020 7946 0102', 3, 'Wood-fired Neapolitan pizza.'),
    ('Osteria Toscana', '7 Borough High Street, SE1 9QQ', '020 7946 0103', 5, 'Tuscan cooking and a long wine list.'),
    ('Caffe Milano', '90 Marylebone Lane, W1U 2QA', '020 7946 0104', 2, 'Coffee, panini and cakes.');

INSERT INTO Tags (TagName) VALUES ('pizza'), ('romantic'), ('family friendly');

INSERT INTO RestaurantTags (Restaurant_fkid, Tag_fkID) VALUES (1, 2), (2, 1), (1, 1), (3, 3);

INSERT INTO UserProfile (DinerId, FirstName, LastName, Portrait, Gender, Address, Telephone, Email, DateOfBirth) VALUES
    ('anna', 'Anna', 'Bianchi', NULL, 'Female', '3 Dean Street, W1D 3RP', '07700 900101', 'anna@example.com', '1985-03-14'),
    ('giulia', 'Giulia', 'Russo', NULL, 'Female', '21 Camden Road, NW1 9LR', '07700 900102', 'giulia@example.com', '1990-11-02'),
    ('luca', 'Luca', 'Ferrari', NULL, 'Male', '5 Brick Lane, E1 6PU', '07700 900103', 'luca@example.com', '1978-07-30'),
    ('marco', 'Marco', 'Esposito', 'pictures/portrait.png', 'Male', '60 Kings Road, SW3 4UD', '07700 900104', 'marco@example.com', '1969-01-31');
