@rem Placeholder for the translation batch that the installer runs in the game's 000 folder.
