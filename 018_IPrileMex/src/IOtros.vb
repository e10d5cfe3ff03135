Imports IBelneTro
