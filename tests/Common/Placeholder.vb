' Placeholder
