YS•
ºW£dñ:IMìxZl	3:XÌïý®Q’¸